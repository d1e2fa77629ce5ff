#!/bin/bash
# Builds the program and its stand-ins; "./build.sh test" also starts the database and printer
# stand-ins and runs the tests under Mono and Xvfb.
# Needs the Debian packages: mono-complete xvfb xauth mariadb-server cups printer-driver-cups-pdf fonts-wqy-zenhei
set -e
cd "$(dirname "$0")"
dotnet build src/TDepartPos.vbproj -c Release -nologo -v q
dotnet build stubs/GXIFService/GXIFService.vbproj -c Release -nologo -v q
dotnet build stubs/KitchenPrint/KitchenPrint.vbproj -c Release -nologo -v q
[ "$1" = test ] || exit 0
dotnet build tests/TDepartPos.Tests/TDepartPos.Tests.vbproj -c Release -nologo -v q
bash stubs/SqlServer/start-db.sh --fresh
bash stubs/Printer/setup-printer.sh
RUNNER="$(ls -d "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/xunit.runner.console/2.9.3/tools/net4*/ | sort | tail -1)xunit.console.exe"
export LANG=zh_CN.UTF-8 LC_ALL=zh_CN.UTF-8 MONO_IOMAP=all
timeout 2400 xvfb-run -a -s "-screen 0 1280x1024x24" mono "$RUNNER" tests/TDepartPos.Tests/bin/Release/net48/TDepartPos.Tests.dll -noshadow -parallel none "${@:2}"
