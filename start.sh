#!/bin/bash
# Starts the database and printer stand-ins, the kitchen print service stand-in, then the program under Mono.
# Needs the Debian packages: mono-complete mariadb-server cups printer-driver-cups-pdf fonts-wqy-zenhei
# (and xvfb for xvfb-run -a -s "-screen 0 1400x1050x24" ./start.sh on a machine without a display).
set -e
cd "$(dirname "$0")"
[ -f src/bin/Release/net48/TDepartPos.exe ] && [ -f stubs/KitchenPrint/bin/Release/net48/KitchenPrint.exe ] || ./build.sh
bash stubs/SqlServer/start-db.sh
bash stubs/Printer/setup-printer.sh
export LANG=zh_CN.UTF-8 LC_ALL=zh_CN.UTF-8 MONO_IOMAP=all
cd src/bin/Release/net48
# remote data mode (intDataSourceType 1): the GXIF data service stand-in answers on the endpoint of the config
if grep -q 'key="intDataSourceType" value="1"' TDepartPos.exe.config; then
  mono ../../../../stubs/GXIFService/bin/Release/net48/GXIFService.exe TDepartPos.exe.config > /tmp/gxif-service.log 2>&1 &
fi
# the kitchen print service stand-in prints the queued kitchen tickets; it ends with the program
mono ../../../../stubs/KitchenPrint/bin/Release/net48/KitchenPrint.exe TDepartPos.exe.config > /tmp/kitchen-print.log 2>&1 &
KITCHEN_PID=$!
trap 'kill $KITCHEN_PID 2>/dev/null' EXIT
mono TDepartPos.exe
