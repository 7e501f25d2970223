#!/usr/bin/env bash
# Builds everything and runs all tests under Mono (and Xvfb when there is no display), against the
# stand-ins from stubs/ started in a temporary folder and stopped after.
set -e
cd "$(dirname "$0")"
dotnet build -c Release JKPowiadomieniaSMS.slnx -v q -nologo
. stubs/stubs.sh
RUN=$(mktemp -d)
trap 'stubs_stop; rm -rf "$RUN"' EXIT
PORT=${SQL_PORT:-14331}
stubs_start "$RUN" "$PORT" ttyGSM ttyTEST
RUNNER=${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe
export HOME=$RUN JK_SQL=127.0.0.1,$PORT JK_MODEM=$RUN/ttyGSM JK_MODEM2=$RUN/ttyTEST ERP_KONTAKTY=$RUN/kontakty_crm.txt
TESTS=$PWD/tests/JKPowiadomieniaSMS.Tests/bin/Release/net48/JKPowiadomieniaSMS.Tests.dll
if [ -n "$DISPLAY" ]; then
  LD_PRELOAD=$PTYIOCTL mono "$RUNNER" "$TESTS" "$@"
else
  xvfb-run -a -s "-screen 0 1280x1024x24" env LD_PRELOAD="$PTYIOCTL" mono "$RUNNER" "$TESTS" "$@"
fi
