#!/bin/bash
# Builds everything, then runs the tests under mono with a fresh HOME (a new user, inside the trial).
set -e
cd "$(dirname "$0")/.."
dotnet build Talvavex.slnx -nologo -v q
export HOME="$(mktemp -d)" MONO_IOMAP=all MONO_BROWSER_ENGINE=webkit
if [ -z "$DISPLAY" ]; then exec xvfb-run -a mono --debug tests/bin/Debug/net48/Talvavex.Tests.exe "$@"; fi
exec mono --debug tests/bin/Debug/net48/Talvavex.Tests.exe "$@"
