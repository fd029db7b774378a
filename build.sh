#!/usr/bin/env bash
# One entry for the whole tree.
#   ./build.sh          builds RaltaRix, TodayDo and the tests (net48)
#   ./build.sh test     builds, then runs the xunit tests under Mono inside xvfb-run
#   ./build.sh start    builds, starts the stand-ins, then TodayDo (under xvfb-run when there is no display)
set -euo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all LANG=ko_KR.UTF-8 LC_ALL=ko_KR.UTF-8
OUT=TodayDo/src/bin/Debug/net48
TESTS=tests/TodayDo.Tests/bin/Debug/net48

dotnet build TodayDo.slnx -nologo -v q -clp:ErrorsOnly

# the printer: CUPS with cups-pdf as the default destination "PDF" (prints land in ~/PDF)
start_printer() {
  command -v cupsd >/dev/null || return 0
  pgrep -x cupsd >/dev/null || cupsd
  for _ in $(seq 20); do lpstat -r >/dev/null 2>&1 && break; sleep 0.5; done
  lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -E -v cups-pdf:/ -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd 2>/dev/null || true
  lpadmin -d PDF || true
}
start_printer

case "${1:-build}" in
  test)
    runner=$(ls -d "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
    set +e
    xvfb-run -a -s "-screen 0 1280x1024x24" mono "$runner" "$TESTS/TodayDo.Tests.dll" -noshadow -parallel none 2>&1 | tee /tmp/todaydo-tests.log
    rc=${PIPESTATUS[0]}
    set -e
    # xunit's own summary is "Total: N, Errors: E, Failed: F, Skipped: S"
    sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\), Skipped: \([0-9]*\).*/\1 \2 \3 \4/p' /tmp/todaydo-tests.log |
      { read -r t e f s || { t=0; e=1; f=0; s=0; }; echo "xunit: $((t - e - f - s)) passed, $((e + f)) failed, $s skipped"; }
    exit $rc
    ;;
  start)
    # the stand-ins that TodayDo talks to (see README), unless they already run
    (exec 3<>/dev/tcp/127.0.0.1/14330) 2>/dev/null ||
      { mono stubs/SqlServer/bin/Debug/net48/SqlServer.exe 14330 > /tmp/todaydo-sqlserver.log 2>&1 & sleep 1; }
    (exec 3<>/dev/tcp/127.0.0.1/18080) 2>/dev/null ||
      { mono stubs/WebServer/bin/Debug/net48/WebServer.exe 18080 > /tmp/todaydo-webserver.log 2>&1 & sleep 1; }
    # the web services' fixed addresses are answered by the web stand-in, used as the proxy
    export http_proxy=http://127.0.0.1:18080 no_proxy=127.0.0.1,localhost
    # the updater stand-ins sit beside the program, where the code starts them
    cp stubs/AUpdater/bin/Debug/net48/AUpdater.exe stubs/AUpdaterIM/bin/Debug/net48/AUpdaterIM.exe "$OUT"/
    # the Internet Explorer and WScript.Network stand-ins, found by CreateObject beside the program
    cp stubs/ComObjects/bin/Debug/net48/ComObjects.dll "$OUT"/
    cd "$OUT"
    if [ -n "${DISPLAY:-}" ]; then exec mono TodayDo.exe; fi
    exec xvfb-run -a -s "-screen 0 1280x1024x24" mono TodayDo.exe
    ;;
  build) ;;
  *) echo "usage: $0 [build|test|start]" >&2; exit 2 ;;
esac
