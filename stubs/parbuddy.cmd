#!/bin/sh
# Stand-in for the program's Windows batch file parbuddy.cmd, which no cmd.exe runs here: runs
# the PAR tool ($1) with its action ($2) on a set ($3) and writes its output into the file $4,
# with the CR LF line ends that the program reads back from the Windows tool.
"$1" "$2" "$3" > "$4"
rc=$?
sed -i 's/$/\r/' "$4"
exit $rc
