#!/bin/sh
# Stand-in for the customer build script (build.bat), which is outside this program. Arguments:
# FTP folder, build number, update path. It records the build as a line "FTP-folder build-number"
# in builds.log inside the update-path folder, and exits non-zero when an argument is missing or
# that folder does not exist.
[ $# -ge 3 ] && [ -n "$1" ] && [ -n "$2" ] || { echo "usage: build.bat FTP-folder build-number update-path" >&2; exit 2; }
[ -d "$3" ] || { echo "build.bat: no folder $3" >&2; exit 1; }
echo "$1 $2" >> "$3/builds.log"
