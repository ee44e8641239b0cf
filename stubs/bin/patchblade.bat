#!/bin/sh
# Stand-in for the Windows command processor running patchblade.bat. The installer starts it in the
# game folder; it prints the lines of the patchblade.bat written there as what would run.
echo "patchblade.bat in $PWD would run:"
tr -d '\r' < patchblade.bat
