#!/bin/bash
# Starts the database and printer stand-ins, then the program under Mono.
# Needs the Debian packages: mono-complete mariadb-server cups printer-driver-cups-pdf fonts-wqy-zenhei
# (and xvfb for "xvfb-run -a ./start.sh" on a machine without a display).
set -e
cd "$(dirname "$0")"
[ -f src/bin/Release/net48/TDepartPos.exe ] || ./build.sh
bash stubs/SqlServer/start-db.sh
bash stubs/Printer/setup-printer.sh
export LANG=zh_CN.UTF-8 LC_ALL=zh_CN.UTF-8 MONO_IOMAP=all
cd src/bin/Release/net48
exec mono TDepartPos.exe
