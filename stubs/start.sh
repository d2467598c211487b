#!/bin/sh
# Start command for MideRia under Mono on the stand-in RBS server installation (stubs/install).
# Usage: stubs/start.sh [args...]   e.g. stubs/start.sh gunlock 000000
# Builds nothing. MIDERIA_EXE overrides the exe; MIDERIA_HOME (default ~/.mideria) holds the
# installation, laid out by stubs/install/layout.sh on first use (run it again to start afresh).
# FONTCONFIG_FILE defaults to stubs/fonts.conf (the forms' font).
set -eu
ROOT=$(cd "$(dirname "$0")/.." && pwd)
EXE=${MIDERIA_EXE:-$ROOT/002_MideRia/src/bin/Debug/net48/MideRia.exe}
[ -f "$EXE" ] || { echo "start.sh: $EXE not found; build it first (see README)" >&2; exit 1; }
HOMEDIR=${MIDERIA_HOME:-$HOME/.mideria}
[ -f "$HOMEDIR/dist/backup.mdb" ] && [ -d "$HOMEDIR/registry" ] || "$ROOT/stubs/install/layout.sh" "$HOMEDIR"

# Copy beside the exe what the server keeps there: the installation's exedir/ (helpdesk/); anything
# already there is left alone. The build puts the installer payload (stubs/payload) there.
EXEDIR=$(cd "$(dirname "$EXE")" && pwd)
for f in "$HOMEDIR/exedir/"*; do
  [ -e "$f" ] && [ ! -e "$EXEDIR/$(basename "$f")" ] && cp -R "$f" "$EXEDIR/" || true
done

export MONO_REGISTRY_PATH="$HOMEDIR/registry" ODBCINI="$HOMEDIR/odbc.ini" MONO_IOMAP=all
export PATH="$ROOT/stubs/bin:$PATH" FONTCONFIG_FILE="${FONTCONFIG_FILE:-$ROOT/stubs/fonts.conf}"
if [ -z "${DISPLAY:-}" ]; then
  exec xvfb-run -a mono "$EXEDIR/$(basename "$EXE")" "$@"
fi
exec mono "$EXEDIR/$(basename "$EXE")" "$@"
