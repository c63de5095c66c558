#!/bin/bash
# Stand-in for the host program's installation: records stubs/host/ as its install path in
# Mono's registry (HKEY_CURRENT_USER\Software\AWSoftware\EAC, value InstallPath), builds the
# program and the stand-in server if needed, starts the server on 127.0.0.1:8731, then runs the
# program with MONO_IOMAP=all on the current DISPLAY and stops the server after it.
set -e
stubs=$(cd "$(dirname "$0")" && pwd)
root=$(dirname "$stubs")
key=$HOME/.mono/registry/CurrentUser/software/awsoftware/eac
mkdir -p "$key"
echo "<values><value name=\"InstallPath\" type=\"string\">$stubs/host/</value></values>" > "$key/values.xml"
exe=$root/src/bin/Debug/net48/EACtranslator.exe
server=$stubs/StubServer/bin/Debug/net48/StubServer.exe
if [ ! -f "$exe" ] || [ ! -f "$server" ] || [ -n "$(find "$root/src" "$stubs" -name '*.vb*' -newer "$exe")" ]; then
  dotnet build "$root/src/EACtranslator.vbproj" -nologo -v q
  dotnet build "$stubs/StubServer/StubServer.vbproj" -nologo -v q
  touch "$exe"
fi
cp "$stubs/EACtranslator.exe.config" "$exe.config"
mono "$server" 8731 "$stubs/langver" &
trap "kill $!" EXIT
MONO_IOMAP=all mono "$exe"
