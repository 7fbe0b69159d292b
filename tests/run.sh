#!/bin/bash
# Builds the solution, starts the stand-in SQL Server (unless it runs), runs every test assembly under Mono with the
# xunit console runner inside Xvfb, stops the stand-in it started and prints "N passed, N failed" and each assembly
# whose runner crashed, hung or left no results.
cd "$(dirname "$0")/.."
export MONO_IOMAP=all DOTNET_NOLOGO=1 DOTNET_CLI_TELEMETRY_OPTOUT=1
dotnet build COMERCIAL.slnx -c Debug -v q -nologo || exit 1
# a stand-in that was already running is left running
if ! (exec 3<>/dev/tcp/127.0.0.1/${SQLSERVER_PUERTO:-1433}) 2>/dev/null; then
  bash stubs/sqlserver/start.sh || exit 1
  trap 'bash stubs/sqlserver/stop.sh' EXIT; PROPIO=1
fi
RUNNER=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
rm -rf TestResults; mkdir -p TestResults; ROTOS=
for dll in tests/*/bin/Debug/net48/*.Tests.dll; do
  xml=TestResults/$(basename "$dll" .dll).xml
  # a runner has 20 minutes (COMERCIAL.Tests takes about 5), as a Mono crash report can hang: timeout ends mono (SIGTERM,
  # SIGKILL 30 s later) and xvfb-run then stops its Xvfb. The runner's exit 1 means failed tests, counted below; a signal
  # (exit 128+N), the timeout (124) or no results file fails the run, naming the assembly. Mono's System.Drawing
  # (libgdiplus, fontconfig) can still abort now and then while it deletes a font ("free(): invalid next size" under
  # GdipDeleteFont): a runner that did not end normally is started once more, saying so, and only that run counts; a
  # stand-in this script started gets its data loaded afresh first, as the interrupted tests left theirs behind.
  for vez in 1 2; do
    rm -f "$xml"
    xvfb-run -a timeout -k 30 20m mono "$RUNNER" "$dll" -noshadow -xml "$xml"
    rc=$?
    if [ $vez = 1 ] && { [ $rc -gt 1 ] || [ ! -s "$xml" ]; }; then
      echo "$(basename "$dll" .dll): the test runner did not end normally (exit $rc); starting it once more"
      [ -n "${PROPIO:-}" ] && { bash stubs/sqlserver/stop.sh; rm -f stubs/sqlserver/.run/cargado; bash stubs/sqlserver/start.sh || exit 1; }
    else
      break
    fi
  done
  if [ $rc -gt 1 ] || [ ! -s "$xml" ]; then
    ROTOS+="$(basename "$dll" .dll): the test runner did not end normally (exit $rc$([ -s "$xml" ] || echo ', no results'))"$'\n'
  fi
done
ROTOS=$ROTOS python3 - <<'PY'
import glob, os, sys, xml.etree.ElementTree as ET
p = f = s = 0
for x in glob.glob('TestResults/*.xml'):
    for a in ET.parse(x).getroot().iter('assembly'):
        p += int(a.get('passed', 0)); f += int(a.get('failed', 0)) + int(a.get('errors', 0)); s += int(a.get('skipped', 0))
print(f'{p} passed, {f} failed, {s} skipped')
print(os.environ['ROTOS'], end='')
sys.exit(1 if f or not p or os.environ['ROTOS'] else 0)
PY
