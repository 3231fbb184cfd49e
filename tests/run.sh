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
rm -f results.xml
# Mono's WinForms may still fail in a tray icon's finalizer as the runner exits, after the results
# are written: the results file, not the runner's exit code, says whether the tests passed. A
# program that a failed test leaves running keeps the runner from ending: it is stopped after 10 min.
PATH="$stubs:$PATH" MONO_IOMAP=all LORLEVO_STUB_LOG_DIR="$out/DATA" ip netns exec $ns \
  timeout -s KILL 600 xvfb-run -a mono xunit.console.exe Lorlevo.Tests.dll -parallel none -noappdomain -xml results.xml || true
grep -q '<assembly [^>]* failed="0" [^>]*errors="0"' results.xml
