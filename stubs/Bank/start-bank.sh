#!/bin/bash
# Starts the built bank stand-in in the background: start-bank.sh PORT DATADIR
# (build it first, e.g. dotnet build stubs/Bank/Bank.vbproj). Writes DATADIR/bank.pid and DATADIR/bank.log.
set -e
PORT=${1:?usage: start-bank.sh PORT DATADIR}
DATA=${2:?usage: start-bank.sh PORT DATADIR}
HERE=$(cd "$(dirname "$0")" && pwd)
EXE=$(ls -t "$HERE"/bin/*/net48/Bank.exe 2>/dev/null | head -1)
[ -n "$EXE" ] || { echo "Bank.exe not built under $HERE/bin" >&2; exit 1; }
mkdir -p "$DATA"
nohup mono "$EXE" "$PORT" "$DATA" >> "$DATA/bank.log" 2>&1 &
echo $! > "$DATA/bank.pid"
for i in $(seq 1 100); do
    (exec 3<>/dev/tcp/127.0.0.1/"$PORT") 2>/dev/null && exit 0
    sleep 0.2
done
echo "bank stand-in did not start, see $DATA/bank.log" >&2
exit 1
