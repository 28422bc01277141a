#!/usr/bin/env bash
# Starts LMPCPS under Mono, in an X display (or under xvfb-run): installs what is missing from
# Debian's packages, builds the program and its stand-ins, sets up the PDF printer, and runs the
# program with the Windows-call stand-in preloaded. "start.sh radio [options]" starts the radio
# stand-in in the program's folder instead.
set -eu
cd "$(dirname "$0")"
need=""
command -v mono >/dev/null || need="$need mono-complete"
command -v cc >/dev/null || need="$need gcc libc6-dev"
command -v cupsd >/dev/null || need="$need cups printer-driver-cups-pdf"
if [ -n "$need" ]; then
    apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq --no-install-recommends $need >/dev/null
fi
out=src/bin/Release/net48
radio=stubs/RadioSim/bin/Release/net48/RadioSim.exe
[ -f $out/LMPCPS.exe ] && [ -f $radio ] || dotnet build tests/LMPCPS.Tests.vbproj -c Release -nologo -v quiet -clp:ErrorsOnly
if [ "${1:-}" = radio ]; then
    shift
    exec mono $radio --folder $out "$@"
fi
if ! lpstat -p PDF >/dev/null 2>&1; then
    pgrep -x cupsd >/dev/null || cupsd
    for i in 1 2 3 4 5 6 7 8 9 10; do lpstat -r >/dev/null 2>&1 && break; sleep 1; done
    lpadmin -p PDF -v cups-pdf:/ -E -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd 2>/dev/null && lpadmin -d PDF
fi
cd $out
LD_PRELOAD=$PWD/libwinhost.so MONO_IOMAP=all exec mono LMPCPS.exe
