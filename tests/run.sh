#!/bin/bash
# Installs what is needed, builds, starts the stand-ins and runs the tests under Mono and Xvfb.
# Ends with a line "N passed, N failed".
cd "$(dirname "$0")/.."
if ! command -v mono >/dev/null || ! command -v Xvfb >/dev/null || ! command -v sqlite3 >/dev/null || ! command -v mupdf >/dev/null \
   || ! locale -a | grep -qi ja_JP.utf8 || ! fc-match "MS UI Gothic" | grep -q IPAGothic; then
  apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq mono-complete xvfb xdotool imagemagick \
    fonts-noto-cjk fonts-ipafont-gothic xdg-utils mupdf sqlite3 libsqlite3-0 locales postgresql-15 >/dev/null
  sed -i 's/^# *ja_JP.UTF-8/ja_JP.UTF-8/' /etc/locale.gen; grep -q '^ja_JP.UTF-8' /etc/locale.gen || echo "ja_JP.UTF-8 UTF-8" >> /etc/locale.gen
  locale-gen >/dev/null
  # The forms are laid out for MS UI Gothic: IPAGothic has its metrics.
  printf '<?xml version="1.0"?>\n<!DOCTYPE fontconfig SYSTEM "fonts.dtd">\n<fontconfig><alias binding="same"><family>MS UI Gothic</family><accept><family>IPAGothic</family></accept></alias></fontconfig>\n' \
    > /etc/fonts/conf.d/60-ms-ui-gothic.conf
fi
export LANG=ja_JP.UTF-8 MONO_IOMAP=all DISPLAY=:97
if ! (dotnet build tests/ORCAGroupReport.Tests.vbproj -c Release -v q -nologo && dotnet build stubs/TdsServer/TdsServer.vbproj -c Release -v q -nologo) > /tmp/orca-build.log 2>&1; then
  grep -E " error " /tmp/orca-build.log | sort -u; echo "0 passed, 1 failed"; exit 1
fi
bash stubs/orca/setup.sh >/dev/null || echo "ORCA stand-in database not loaded"
Xvfb :97 -screen 0 1280x1024x24 >/dev/null 2>&1 & xvfb=$!
mono stubs/TdsServer/bin/Release/net48/TdsServer.exe 14330 >/dev/null & tds=$!
sleep 1
out=tests/bin/Release/net48
mono "$(ls -d ~/.nuget/packages/nunit.consolerunner/3.16.3/tools)/nunit3-console.exe" $out/ORCAGroupReport.Tests.dll \
  --inprocess --noheader --result=$out/TestResult.xml "$@"
rc=$?
kill $xvfb $tds
python3 - $out/TestResult.xml <<'PY'
import sys, xml.etree.ElementTree as E
try:
    r = E.parse(sys.argv[1]).getroot(); p, f = int(r.get("passed")), int(r.get("failed"))
except Exception:
    p, f = 0, 1
print(f"{p} passed, {f} failed")
PY
exit $rc
