#!/usr/bin/env bash
# Starts the program the way its users start it; arguments are passed on (e.g. /config).
set -e
. "$(dirname "$0")/scripts/common.sh"
install_missing
build "$ROOT/src/seltavel.vbproj" "$OUT"
start_db
start_display
start_printers
cd "$OUT"
MONO_IOMAP=all exec mono seltavel.exe "$@"
