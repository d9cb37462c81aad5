#!/bin/bash
# Starts the program: builds if needed, makes the database and the repository folder in ~/.talvavex
# when missing, starts the site stand-in in the background, and runs the program.
set -e
root="$(cd "$(dirname "$0")/.." && pwd)"
exe="$root/src/bin/Debug/net48/Talvavex.exe"
[ -f "$exe" ] || dotnet build "$root/Talvavex.slnx" -nologo -v q
data="$HOME/.talvavex"
mkdir -p "$data/repository"
cd "$data"
[ -f Talvavex.db ] || sqlite3 Talvavex.db < "$root/src/Talvavex.sql"
mono "$root/stubs/ClassifiedsSite/bin/Debug/net48/ClassifiedsSite.exe" > "$data/site.log" 2>&1 &
site=$!
trap 'kill $site 2>/dev/null' EXIT
export MONO_IOMAP=all MONO_BROWSER_ENGINE=webkit
if [ -z "$DISPLAY" ]; then xvfb-run -a mono "$exe"; else mono "$exe"; fi
