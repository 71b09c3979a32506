#!/bin/bash
# Re Login (MainScreen starts C:\Zenvorio\Dratavio.spsc\al.bat, then releases the session and
# ends the program): waits for the program that started it to end, then starts it again with the
# same command line; it opens at its login.
programa=$PPID
mapfile -d '' orden < "/proc/$programa/cmdline"
while kill -0 "$programa" 2>/dev/null; do sleep 0.5; done
exec "${orden[@]}"
