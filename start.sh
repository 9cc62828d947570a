#!/usr/bin/env bash
# Builds and starts the program. As an installer would, it first makes the blank and working
# databases in the documents folder (the DocumentDirectory setting) when they are missing.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build CCT2013/src/CCT2013.vbproj -nologo -v quiet -clp:ErrorsOnly
bin=CCT2013/src/bin/Debug/net48
docs=$(sed -n 's/.*key="DocumentDirectory" value="\([^"]*\)".*/\1/p' "$bin/CCT2013.exe.config")
case "$docs" in .\\*) docs="$bin/${docs#.\\}" ;; esac
mkdir -p "$docs/DB"
for db in blank2013 working2013; do
  [ -f "$docs/DB/$db.mdb" ] || sqlite3 "$docs/DB/$db.mdb" < "$bin/DB/blank2013.sql"
done
export MONO_IOMAP=all LANG=en_US.UTF-8
# Without a display it runs in Xvfb, with a window manager (the sheets rely on activation).
if [ -n "${DISPLAY:-}" ]; then exec mono "$bin/CCT2013.exe"; else exec xvfb-run -a sh -c "openbox & exec mono '$bin/CCT2013.exe'"; fi
