#!/usr/bin/env bash
# Starts HaigoCalc with Mono in the folder run/: the database is made from the shipped schema when it is missing.
set -e
root=$(cd "$(dirname "$0")" && pwd)
bin=$root/003_HaigoCalc/src/bin/Debug/net48
mkdir -p "$root/run" && cd "$root/run"
[ -f HaigoCalc.db ] || sqlite3 HaigoCalc.db < "$bin/Schema.sql"
# The printer stand-in (a PDF queue) and, on PATH, the EXCEL.EXE stand-in.
"$root/stubs/Printer/start-printer.sh" || echo "start.sh: no printer (stubs/Printer needs cups and root)" >&2
# fonts.conf maps the Windows font names to Japanese fonts whose metrics keep the forms at their designed sizes.
export MONO_IOMAP=all LANG=ja_JP.UTF-8 FONTCONFIG_FILE="$root/fonts.conf" PATH="$root/stubs/Excel:$PATH"
# Mono names other processes after their executable: a copy of the runtime named HaigoCalc lets the program find
# a copy of itself that is already running, as on Windows.
cp -u "$(readlink -f "$(command -v mono)")" HaigoCalc
# The printer stand-in's page scale (stubs/Printer/psscale.c), built by start-printer.sh.
ps=$root/stubs/Printer/bin/libpsscale.so
[ -f "$ps" ] && export LD_PRELOAD="$ps"
exec ./HaigoCalc "$bin/HaigoCalc.exe" "$@"
