#!/usr/bin/env bash
# Starts HaigoCalc with Mono in the folder run/: the database is made from the shipped schema when it is missing.
set -e
root=$(cd "$(dirname "$0")" && pwd)
bin=$root/003_HaigoCalc/src/bin/Debug/net48
mkdir -p "$root/run" && cd "$root/run"
[ -f HaigoCalc.db ] || sqlite3 HaigoCalc.db < "$bin/Schema.sql"
export MONO_IOMAP=all LANG=ja_JP.UTF-8
exec mono "$bin/HaigoCalc.exe" "$@"
