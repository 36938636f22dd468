#!/bin/sh
# Stand-in for SAS running one of the project's .sas analysis scripts, which are not to be had here:
# installed under each script's name, it prints which script it stands for and the settings in the
# out.txt beside it. The SAS analysis itself is not rebuilt.
echo "SAS stand-in for $(basename "$0")"
cat "$(dirname "$0")/out.txt"
exit 0
