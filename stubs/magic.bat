#!/bin/sh
# Stand-in for magic.bat, the Windows batch script that does the installing; it is not among the
# project's files and no batch interpreter runs here. It only reports the step it was given.
case "$1" in
    dirtyboy|cleanboy|prep|squeeze|oosprep) ;;
    *) echo "magic.bat: unknown step '$1'" >&2; exit 1 ;;
esac
echo "magic.bat: step $1"
echo "magic.bat: $1 done" >&2
sleep 1
