#!/bin/sh
# Builds TweakUI-VN and its tests, lays a fresh scratch profile out (stubs/profile.sh) and runs the
# tests under Mono inside Xvfb with HOME, MONO_REGISTRY_PATH and TMPDIR inside that profile.
set -e
ROOT=$(cd "$(dirname "$0")/.." && pwd)
P=$ROOT/.profile-test
dotnet build "$ROOT/tests/TweakUI.Tests" -v q -nologo -clp:ErrorsOnly
RUNNER=$(ls "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
rm -rf "$P"
"$ROOT/stubs/profile.sh" "$P"
cd "$P"
HOME="$P/home" MONO_REGISTRY_PATH="$P/registry" TMPDIR="$P/tmp" MONO_IOMAP=all PATH="$ROOT/stubs:$PATH" \
  xvfb-run -a mono "$RUNNER" "$ROOT/tests/TweakUI.Tests/bin/Debug/net48/TweakUI.Tests.dll" -parallel none "$@"
