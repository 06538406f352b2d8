#!/usr/bin/env bash
# Starts SafetyManager6: ./start.sh [/PASSCODE] [host:path]
source "$(dirname "$0")/scripts/env.sh"
make_db "$OUT/database"
cd "$OUT"
if [ -z "$DISPLAY" ]; then exec xvfb-run -a -s "-screen 0 1280x1024x24" mono SafetyManager6.exe "$@"; fi
exec mono SafetyManager6.exe "$@"
