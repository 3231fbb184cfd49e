#!/usr/bin/env bash
# Stand-in for the internet that the program checks before it talks to the service: it pings
# www.google.com (through a proxy it fetches www.google.fr). This makes the network namespace
# named $1, whose hosts file sends those names and this machine's name to 127.0.0.1, where the
# daemon stand-in listens. Run commands in it with: ip netns exec "$1" COMMAND (as root).
set -eu
ns=$1
ip netns del "$ns" 2>/dev/null || true
ip netns add "$ns"
ip netns exec "$ns" ip link set lo up
mkdir -p "/etc/netns/$ns"
echo "127.0.0.1 localhost $(hostname) www.google.com www.google.fr www.microsoft.com" > "/etc/netns/$ns/hosts"
