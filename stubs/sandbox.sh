#!/bin/bash
# Stand-in for the internet and the PC: runs a command (the program, or the tests) as root in a
# network and mount namespace of its own, where
# - the hosts file beside this script puts google.com, support.amd.com and www.torrilin.com at
#   127.0.0.1, for these processes only;
# - python3's http.server on 127.0.0.1:80 serves the pages of www/ (or of $AGU_WWW) in place of
#   AMD's driver pages and the maker's version file;
# - pc.sh seeds the registry of a PC with an AMD card and Catalyst;
# - where there is no display, Xvfb gives one, with Openbox to minimize windows and trayer as the
#   system tray.
# Inside, `sysctl -w net.ipv4.icmp_echo_ignore_all=1` (run through nsenter -t PID -n) stops the
# ping's answer, as on a PC without internet.
set -e
here=$(cd "$(dirname "$0")" && pwd)
if [ -z "$AGU_SANDBOX" ]; then
    exec unshare --mount --net env AGU_SANDBOX=1 "$0" "$@"
fi
ip link set lo up
mount --bind "$here/hosts" /etc/hosts
python3 -m http.server 80 --bind 127.0.0.1 --directory "${AGU_WWW:-$here/www}" >/dev/null 2>&1 &
trap 'kill $(jobs -p) 2>/dev/null' EXIT
until (exec 3<>/dev/tcp/127.0.0.1/80) 2>/dev/null; do sleep 0.2; done
"$here/pc.sh"
export MONO_IOMAP=all
if [ -z "$DISPLAY" ]; then
    displays=$(mktemp)
    Xvfb -displayfd 5 -screen 0 1024x768x24 5>"$displays" >/dev/null 2>&1 &
    until [ -s "$displays" ]; do sleep 0.2; done
    export DISPLAY=:$(cat "$displays")
    rm "$displays"
    openbox >/dev/null 2>&1 &
    trayer --edge top --align right --widthtype request --height 24 >/dev/null 2>&1 &
    sleep 1
fi
"$@"
