#!/bin/bash
# Stand-in for the scale, a device that is not to be had: a virtual serial cable made with socat.
# PORT, in the current folder, is the plug-in's end (Mono opens "COM3" as ./COM3); PORT.scale is
# the scale's end. For each WEIGHT in turn the scale sends a frame every 200 ms, 3 s each, the
# last until stopped; with no WEIGHT the scale's end is left to whoever writes frames into it.
# A frame is 0x01, "ST", the weight right-aligned in 7 characters, then 0x00.
# With "-- COMMAND", runs COMMAND with the cable, ptyioctl.so preloaded, and stops when it ends;
# else it runs until stopped (Ctrl-C).
# Usage: scale.sh PORT [WEIGHT ...] [-- COMMAND ...]
set -e
here=$(cd "$(dirname "$0")" && pwd)
port=$1
shift
weights=()
while [ $# -gt 0 ] && [ "$1" != "--" ]; do
    weights+=("$1")
    shift
done
[ "$1" = "--" ] && shift

if [ ! "$here/ptyioctl.so" -nt "$here/ptyioctl.c" ]; then
    gcc -shared -fPIC -O2 -o "$here/ptyioctl.so" "$here/ptyioctl.c" -ldl
fi

rm -f "$port" "$port.scale"
socat pty,raw,echo=0,link="$port" pty,raw,echo=0,link="$port.scale" &
pids=($!)
trap 'kill "${pids[@]}" 2>/dev/null; rm -f "$port" "$port.scale"' EXIT
while [ ! -e "$port" ] || [ ! -e "$port.scale" ]; do
    sleep 0.1
done

if [ ${#weights[@]} -gt 0 ]; then
    (
        exec 3>"$port.scale"
        last=$((${#weights[@]} - 1))
        for i in "${!weights[@]}"; do
            n=0
            while [ "$i" = "$last" ] || [ $n -lt 15 ]; do
                printf '\001ST%7s\000' "${weights[$i]}" >&3
                sleep 0.2
                n=$((n + 1))
            done
        done
    ) &
    pids+=($!)
fi

if [ $# -gt 0 ]; then
    LD_PRELOAD="$here/ptyioctl.so${LD_PRELOAD:+:$LD_PRELOAD}" "$@"
else
    wait
fi
