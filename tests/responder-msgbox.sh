#!/usr/bin/env bash
# Answers the server's MsgBox titled $1 on the Xvfb display with its default button (Yes): presses
# Return once the dialog shows, again until it is gone. Gives up after about 20 seconds.
for i in $(seq 100); do
    janela=$(xdotool search --onlyvisible --name "$1" 2>/dev/null | head -1)
    if [ -n "$janela" ]; then
        sleep 0.3
        xdotool key --window "$janela" Return 2>/dev/null
        sleep 0.5
        xdotool search --onlyvisible --name "$1" >/dev/null 2>&1 || exit 0
    fi
    sleep 0.1
done
exit 1
