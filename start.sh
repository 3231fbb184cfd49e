#!/usr/bin/env bash
# Starts Lorlevo as its users run it, on this machine (as root): builds the program and the
# stand-ins of stubs/, then runs the daemon stand-in and the program inside the network namespace
# of stubs/netns.sh; with no display, under Xvfb with a tray host. Ends when the program has
# ended (a restart for a new language goes on in the same namespace).
set -euo pipefail
cd "$(dirname "$0")"
dotnet build src -nologo -v q
dotnet build stubs/daemon -nologo -v q
out=$PWD/src/bin/Debug/net48
stubs=$(bash stubs/setup.sh "$out")
ns=lorlevo
bash stubs/netns.sh $ns
data=${LORLEVO_DAEMON_DATA:-$PWD/stubs/daemon/data}
ip netns exec $ns mono stubs/daemon/bin/Debug/net48/LorlevoDaemon.exe "$data" > daemon.log 2>&1 &

if [ -z "${DISPLAY:-}" ]; then
  Xvfb :5 -screen 0 1024x768x24 >/dev/null 2>&1 &
  export DISPLAY=:5
  sleep 1
  trayer --edge top --align right --widthtype request --height 24 >/dev/null 2>&1 &
fi
trap 'ip netns pids $ns | xargs -r kill -9; ip netns del $ns' EXIT
cd "$out"
PATH="$stubs:$PATH" MONO_IOMAP=all LORLEVO_STUB_LOG_DIR="$out/DATA" ip netns exec $ns mono Lorlevo.exe
while ip netns pids $ns | xargs -r ps -o args= -p | grep -q Lorlevo.exe; do sleep 1; done
