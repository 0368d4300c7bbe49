#!/usr/bin/env bash
# Starts the SQL Server stand-in (stubs/SqlServerStandIn) on 127.0.0.1,14330 with its database file beside it,
# then AppliGARTEFEN under Mono, under Xvfb where there is no display. ./test.sh builds them first.
set -eu
cd "$(dirname "$0")"
mono stubs/SqlServerStandIn/bin/Debug/SqlServerStandIn.exe 14330 stubs/SqlServerStandIn/AppliGartefen.db src/AppliGartefen.sql &
server=$!
trap 'kill $server' EXIT
for i in $(seq 50); do (echo > /dev/tcp/127.0.0.1/14330) 2>/dev/null && break; sleep 0.2; done
export LANG=fr_FR.UTF-8 LD_LIBRARY_PATH="$PWD/stubs/user32"
cd src/bin/Debug
if [ -n "${DISPLAY:-}" ]; then mono AppliGARTEFEN.exe; else xvfb-run -a sh -c 'openbox & mono AppliGARTEFEN.exe'; fi
