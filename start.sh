#!/bin/sh
# Starts FenveDex under Mono, after `dotnet build FenveDex/src/FenveDex.vbproj`, on the X display
# in DISPLAY. Extra arguments (such as -minimize) are passed on to the program.
here=$(cd "$(dirname "$0")" && pwd)
# Windows always has the key "start with Windows" reads and writes; a fresh Mono registry does not.
mkdir -p "$HOME/.mono/registry/CurrentUser/software/microsoft/windows/currentversion/run"
# The code joins paths with backslashes.
export MONO_IOMAP=all
# The web browser and Windows Explorer are host programs: their stand-ins are in stubs/.
export MONO_HELP_VIEWER="$here/stubs/browser"
export PATH="$here/stubs:$PATH"
exec mono "$here/FenveDex/src/bin/Debug/net48/FenveDex.exe" "$@"
