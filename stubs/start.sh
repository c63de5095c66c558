#!/bin/bash
# Stand-in for the host program's installation: records stubs/host/ as its install path in
# Mono's registry (HKEY_CURRENT_USER\Software\AWSoftware\EAC, value InstallPath), then builds the
# program if needed and runs it with MONO_IOMAP=all on the current DISPLAY.
set -e
stubs=$(cd "$(dirname "$0")" && pwd)
root=$(dirname "$stubs")
key=$HOME/.mono/registry/CurrentUser/software/awsoftware/eac
mkdir -p "$key"
echo "<values><value name=\"InstallPath\" type=\"string\">$stubs/host/</value></values>" > "$key/values.xml"
exe=$root/src/bin/Debug/net48/EACtranslator.exe
if [ ! -f "$exe" ] || [ -n "$(find "$root/src" "$stubs" -name '*.vb*' -newer "$exe")" ]; then
  dotnet build "$root/src/EACtranslator.vbproj" -nologo -v q
fi
MONO_IOMAP=all mono "$exe"
