#!/usr/bin/env bash
# Starts MT0591 with the example data of this folder: the database "mate" (stubs/pgsetup.sh) with
# example masters, the example screen definition (local paths under /tmp/MT0591) and import file.
# Arguments are handed to the program ("1" = automatic run).
set -euo pipefail
root=$(cd "$(dirname "$0")/.." && pwd)
bin=$root/src/bin/Debug/net48
"$root/stubs/pgsetup.sh" mate "$root/example/masters.sql"
mkdir -p /tmp/MT0591/READ_FILE /tmp/MT0591/READ_OK_FILE /tmp/MT0591/READ_NG_FILE
[ -f "$bin/INI/MT0591_売上CSV取込.xml" ] || cp "$root/example/MT0591_売上CSV取込.xml" "$bin/INI/"
[ -f /tmp/MT0591/READ_FILE/URIAGE.CSV ] || cp "$root/example/URIAGE.CSV" /tmp/MT0591/READ_FILE/
cd "$bin"
export MONO_IOMAP=all
if [ -n "${DISPLAY:-}" ]; then exec mono MT0591.exe "$@"; else exec xvfb-run -a -s "-screen 0 1280x1024x24" mono MT0591.exe "$@"; fi
