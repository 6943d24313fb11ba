#!/usr/bin/env bash
# Builds everything and runs the xunit tests under Mono with a virtual display.
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build ZeusUIComp.sln -nologo -v q
export MONO_IOMAP=all
# Liberation Sans for sans-serif, so that the forms fit their windows as designed.
export FONTCONFIG_FILE=$PWD/example/fonts.conf
# Mono's file dialogs stop on a message box when the user's Desktop folder is missing.
mkdir -p "$HOME/Desktop"
runner=$(ls -d "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
timeout 1800 xvfb-run -a mono "$runner" tests/bin/Debug/net48/Tests.dll
