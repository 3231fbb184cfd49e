#!/bin/sh
# Sets up the stand-ins for the Windows parts the Lorlevo client uses, for running it on this
# machine. Usage: stubs/setup.sh OUTDIR   (OUTDIR = the folder of the built Lorlevo.exe)
# Copies stubs/DATA beside the program (DATA/App/bin/openvpn.exe, DATA/Lorlevobrowser.exe,
# DATA/App/Miranda/MirandaPortable.exe), makes the processes named "openvpn" and "iceweasel"
# (copies of sleep) and the driver folders tapinstall.exe runs in, and prints the folder to put
# on PATH (stubs/bin: tapinstall.exe, firefox.exe), e.g.
#   export PATH="$(sh stubs/setup.sh "$OUT"):$PATH" LORLEVO_STUB_LOG_DIR="$OUT/DATA"
set -e
out=${1:?usage: setup.sh OUTDIR}
stubs=$(cd "$(dirname "$0")" && pwd)
cp -r "$stubs/DATA" "$out/"
mkdir -p "$out/DATA/App/bin/openvpn-standin" "$out/DATA/App/iceweasel" \
    "$out/DATA/App/bin/tapx64" "$out/DATA/App/bin/tapx86"
[ -e "$out/DATA/App/bin/openvpn-standin/openvpn.exe" ] || cp /bin/sleep "$out/DATA/App/bin/openvpn-standin/openvpn.exe"
[ -e "$out/DATA/App/iceweasel/iceweasel" ] || cp /bin/sleep "$out/DATA/App/iceweasel/iceweasel"
echo "$stubs/bin"
