#!/usr/bin/env bash
# Builds Program.sln, starts the stand-ins, runs every test assembly under tests/ with xunit.runner.console under
# xvfb-run mono, stops what it started, and ends with one line "N passed, N failed".
set -u
cd "$(dirname "$0")"
. ./tools/env.sh
build_win32 && dotnet build Program.sln -nologo -v q -clp:ErrorsOnly || { echo "build failed"; echo "0 passed, 1 failed"; exit 1; }
started=()
trap 'for p in "${started[@]}"; do kill "$p" 2>/dev/null; done' EXIT
TEST_DB_DIR=$(mktemp -d)
start_standins "$TEST_DB_DIR"
start_printer
point_mail_host
runner=~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48
results=$(mktemp -d)
for proj in $(grep -oE 'tests[\\/][^"]*\.Tests\.(cs|vb)proj' Program.sln | tr '\\' /); do
  name=$(basename "${proj%.*}"); dll=$(dirname "$proj")/bin/Debug/net48/$name.dll
  echo "== $name"
  # the runner sits beside the tests, so the program's folder (Application.StartupPath) is the test's output folder
  cp -n "$runner"/*.* "$(dirname "$dll")"/
  (cd "$(dirname "$dll")" && xvfb-run -a -s "-screen 0 1920x1080x24 -noreset" mono xunit.console.exe "$name.dll" -noshadow -xml "$results/$name.xml")
  [ -s "$results/$name.xml" ] || { echo "$name: the run ended without results"; echo "<assemblies><assembly errors='1'/></assemblies>" > "$results/$name.xml"; }
done
python3 - "$results" <<'PY'
import sys, glob, xml.etree.ElementTree as ET
p = f = 0
for x in glob.glob(sys.argv[1] + "/*.xml"):
    for a in ET.parse(x).getroot().iter("assembly"):
        p += int(a.get("passed", 0)); f += int(a.get("failed", 0)) + int(a.get("errors", 0))
print(f"{p} passed, {f} failed")
sys.exit(1 if f or not p else 0)
PY
