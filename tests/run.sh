#!/usr/bin/env bash
# Builds the program, its stand-ins and its tests, then runs the tests under Mono inside Xvfb.
# Installs Mono, Xvfb and a C compiler from Debian's packages where they are missing.
# The last line it prints is "N passed, N failed"; it exits non-zero when the build or a test fails.
set -u
cd "$(dirname "$0")/.."
need=""
command -v mono >/dev/null || need="$need mono-complete"
command -v xvfb-run >/dev/null || need="$need xvfb xauth"
command -v cc >/dev/null || need="$need gcc libc6-dev"
command -v cupsd >/dev/null || need="$need cups printer-driver-cups-pdf"
command -v pdftotext >/dev/null || need="$need poppler-utils"
if [ -n "$need" ]; then
    apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq --no-install-recommends $need >/dev/null || exit 1
fi
# The print test prints to cups' PDF printer, as a user does.
pgrep -x cupsd >/dev/null || cupsd
for i in 1 2 3 4 5 6 7 8 9 10; do lpstat -r >/dev/null 2>&1 && break; sleep 1; done
lpstat -p PDF >/dev/null 2>&1 || { lpadmin -p PDF -v cups-pdf:/ -E -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd 2>/dev/null && lpadmin -d PDF; }
dotnet build tests/LMPCPS.Tests.vbproj -c Release -nologo -v quiet -clp:ErrorsOnly || exit 1
runner=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe)
cd tests/bin/Release/net48 || exit 1
log=$(mktemp)
LD_PRELOAD=$PWD/libwinhost.so MONO_IOMAP=all timeout 1200 xvfb-run -a -s "-screen 0 1024x768x24" \
    mono "$runner" LMPCPS.Tests.dll -noshadow -parallel none -noappdomain 2>&1 | tee "$log"
total=$(sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\).*/\1 \2 \3/p' "$log" | tail -1)
set -- ${total:-0 1 0}
failed=$(( $2 + $3 ))
[ "$1" -gt 0 ] || failed=1
echo "$(( $1 - $3 )) passed, $failed failed"
[ "$failed" -eq 0 ]
