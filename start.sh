#!/bin/sh
# Starts TweakUI-VN under Mono on this display, inside a scratch profile that stands in for
# Windows (stubs/profile.sh lays it out when missing; TWEAKUI_PROFILE names another folder).
set -e
ROOT=$(cd "$(dirname "$0")" && pwd)
P=${TWEAKUI_PROFILE:-$ROOT/.profile}
[ -d "$P" ] || "$ROOT/stubs/profile.sh" "$P"
EXE=$ROOT/src/bin/Debug/net48/TweakUI.exe
[ -f "$EXE" ] || dotnet build "$ROOT/src" -v q
export HOME="$P/home" MONO_REGISTRY_PATH="$P/registry" TMPDIR="$P/tmp" MONO_IOMAP=all PATH="$ROOT/stubs:$PATH"
ps -C explorer -o stat= | grep -qv Z || (explorer >/dev/null 2>&1 &)
exec "$P/bin/TweakUI" "$EXE"
