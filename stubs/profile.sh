#!/bin/sh
# Stand-in for the Windows host (not part of TweakUI-VN): lays a fresh profile folder out with the
# registry keys and folders that a fresh Windows profile already holds and that the program opens
# without creating. Mono's file-backed registry reads it: CurrentUser under $1/home (HOME), the
# other hives under $1/registry (MONO_REGISTRY_PATH). Usage: stubs/profile.sh PROFILE_DIR
set -e
mkdir -p "$1"
P=$(cd "$1" && pwd)
CU=$P/home/.mono/registry/CurrentUser
CR=$P/registry/ClassesRoot
LM=$P/registry/LocalMachine
# Windows-style path of a profile folder, as Shell Folders holds it (MONO_IOMAP=all reads it back).
win() { printf '%s' "$P/$1" | tr / '\\'; }
key() { mkdir -p "$1"; }
values() { d=$1; shift; key "$d"; { echo '<values>'; printf '%s\n' "$@"; echo '</values>'; } > "$d/values.xml"; }

key "$CR/*/shellex/contextmenuhandlers"
key "$CR/directory/shellex/contextmenuhandlers"
key "$CR/clsid/{450d8fba-ad25-11d0-98a8-0800361b1103}"
for dir in "$CR/lnkfile" "$CR/piffile" "$CR/internetshortcut"; do
  values "$dir" '<value name="IsShortCut" type="string"/>'
done

SW=$CU/software/microsoft/windows/currentversion
key "$SW/policies/explorer"
key "$SW/explorer/advanced"
key "$SW/explorer/runmru"
key "$SW/explorer/wallpaper"
key "$SW/explorer/comdlg32"
key "$SW/run"
key "$SW/internet settings"
key "$CU/software/policies/microsoft"
key "$CU/software/microsoft/internet explorer/typedurls"
values "$CU/control panel/desktop" '<value name="MenuShowDelay" type="string">400</value>'
U="Documents and Settings/User"
values "$SW/explorer/shell folders" \
  "<value name=\"Recent\" type=\"string\">$(win "$U/Recent")</value>" \
  "<value name=\"Cache\" type=\"string\">$(win "$U/Local Settings/Temporary Internet Files")</value>" \
  "<value name=\"Startup\" type=\"string\">$(win "$U/Start Menu/Programs/Startup")</value>"

key "$LM/software/microsoft/windows nt/currentversion/winlogon"
key "$LM/software/microsoft/windows/currentversion/run"
key "$LM/software/microsoft/windows/currentversion/control panel"
key "$LM/software/microsoft/windows/currentversion/explorer"
key "$LM/software/microsoft/windows/currentversion/policies"
key "$LM/system/currentcontrolset/control"
key "$LM/system/currentcontrolset/services"
key "$P/registry/Users/.default/control panel/desktop"

mkdir -p "$P/$U/Recent" "$P/$U/Local Settings/Temporary Internet Files" "$P/$U/Start Menu/Programs/Startup" \
  "$P/Documents and Settings/All Users/Start Menu/Programs/Startup" "$P/tmp" "$P/bin"
# Mono names a process after its executable file: this copy makes the program read as "TweakUI".
cp "$(command -v mono-sgen)" "$P/bin/TweakUI"
