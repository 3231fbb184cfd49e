#!/usr/bin/env bash
# Builds the program, its stand-ins and the tests, then runs every test under Mono and Xvfb,
# inside a network namespace where the program's internet check and daemon reach this machine.
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build tests/Lorlevo.Tests -nologo -v q
out=$PWD/tests/Lorlevo.Tests/bin/Debug/net48
stubs=$(bash stubs/setup.sh "$out")
ns=lorlevo-tests
bash stubs/netns.sh $ns
trap 'ip netns pids $ns | xargs -r kill -9; ip netns del $ns' EXIT
cd "$out"
PATH="$stubs:$PATH" MONO_IOMAP=all LORLEVO_STUB_LOG_DIR="$out/DATA" ip netns exec $ns \
  xvfb-run -a mono xunit.console.exe Lorlevo.Tests.dll -parallel none -noappdomain
