#!/bin/bash
# Builds the tests and runs them under Mono and Xvfb in a temporary HOME (option file and Mono's
# registry), installing Mono and Xvfb first when they are missing. Ends with "N passed, N failed".
set -e
cd "$(dirname "$0")"
if ! command -v mono >/dev/null || ! command -v xvfb-run >/dev/null; then
  apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq mono-complete xvfb xauth >/dev/null
fi
dotnet build EACtranslator.Tests.vbproj -nologo -v q
runner=${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe
home=$(mktemp -d)
set +e
HOME=$home MONO_IOMAP=all xvfb-run -a mono "$runner" bin/Debug/net48/EACtranslator.Tests.dll -noshadow -xml "$home/results.xml"
code=$?
set -e
count() { grep -o "$1=\"[0-9]*\"" "$home/results.xml" | head -1 | tr -dc 0-9; }
echo "$(count passed) passed, $(count failed) failed"
rm -rf "$home"
exit $code
