#!/usr/bin/env bash
# Builds every part, the stand-ins and the tests, then runs the tests.
#   ./build.sh          build everything and run the tests
#   ./build.sh build    build only
# The parts use each other in both directions, so they are compiled twice: first each one as a reference
# assembly only (method bodies are skipped, so only the other parts' declarations are needed), repeated until
# every part's declarations bind; then each part in full against those reference assemblies.
# Outputs: bin/ (the programs, all assemblies and stand-ins, where the programs run from).
# For work on a few parts beside others: OUT=/tmp/mybuild ONLY="Accounting" ./build.sh build
#   builds into $OUT (ref/, stubs/, obj/, bin/) and compiles in full only the parts named in ONLY; a part
#   whose reference pass fails there keeps the reference assembly it had.
set -euo pipefail
cd "$(dirname "$0")"
ROOT=$PWD
export DOTNET_CLI_TELEMETRY_OPTOUT=1 DOTNET_NOLOGO=1 DOTNET_SKIP_FIRST_TIME_EXPERIENCE=1
MODE=${1:-all}
PARTS=(EInvoiceZatca Data_Synchronization Classes Reports SpanapiWrapper SettingSystem FilesManager BasicData Purchases
       Accounting Inventory_Stocks PointOfSales Inventory_Account AutoUpdate)
OUT=${OUT:-$ROOT/build}
if [ "$OUT" = "$ROOT/build" ]; then RUN=$ROOT/bin; else RUN=$OUT/bin; fi
LOG=$OUT/log; mkdir -p "$OUT/ref" "$OUT/stubs" "$RUN" "$LOG"
# The errors of a failed build, or its last lines where it names none.
show() { grep -E "error" "$1" | sort -u | head -40 | grep . || tail -20 "$1"; }
B="-nologo -v:q -clp:ErrorsOnly;NoSummary -p:Configuration=Release -p:RefDir=$OUT/ref/ -p:StubDir=$OUT/stubs/ -p:RunDir=$RUN/ -p:BuildRoot=$OUT/"
FULL=(${ONLY:-${PARTS[@]}})

# Stand-ins (libraries the parts reference, and programs): stubs/*/*.vbproj, built first.
for p in stubs/*/*.vbproj; do
  [ -e "$p" ] || continue
  echo "stand-in: $p"
  if ! dotnet build "$p" $B -p:OutDir="$OUT/stubs/" > "$LOG/$(basename "$p").log" 2>&1; then
    show "$LOG/$(basename "$p").log"; [ -n "${ONLY:-}" ] || exit 1
  fi
done
cp -f "$OUT"/stubs/* "$RUN"/ 2>/dev/null || true
cp -f stubs/Cmd/cmd.exe "$RUN"/
# The year close creates the next year's database from the script (tables, views, procedures) that the code
# looks for beside the program, under the name it gives.
for f in $(grep -oh 'Script[A-Za-z]*Open\.sql' FilesManager/src/FrmProgressBackup.vb | grep -v Update | sort -u); do
  cat database/01_tables.sql database/02_views.sql database/03_procedures.sql > "$RUN/$f"
done

for part in "${PARTS[@]}"; do dotnet restore "$part"/src/*.vbproj -v:q -nologo -p:BuildRoot=$OUT/ > /dev/null; done

# Pass 1: reference assemblies, until all bind (a part whose declarations need another part's waits a round).
[ -n "${ONLY:-}" ] || rm -f "$OUT"/ref/*.dll
todo=("${PARTS[@]}")
for round in 1 2 3 4; do
  left=()
  for part in "${todo[@]}"; do
    if dotnet build "$part"/src/*.vbproj $B --no-restore -p:ProduceOnlyReferenceAssembly=true > "$LOG/$part.ref.log" 2>&1; then
      echo "ref:  $part"
    elif grep -q BC2008 "$LOG/$part.ref.log"; then echo "empty: $part (every file still left out)"
    else left+=("$part"); fi
  done
  [ ${#left[@]} -eq 0 ] && break
  todo=("${left[@]}")
done
if [ ${#left[@]} -ne 0 ] && [ -z "${ONLY:-}" ]; then
  for part in "${left[@]}"; do echo "== $part (reference pass)"; show "$LOG/$part.ref.log"; done
  exit 1
fi

# Pass 2: each part in full, into bin/.
fail=0
for part in "${FULL[@]}"; do
  if dotnet build "$part"/src/*.vbproj $B --no-restore > "$LOG/$part.log" 2>&1; then echo "full: $part"
  elif grep -q BC2008 "$LOG/$part.log"; then :
  else echo "== $part"; show "$LOG/$part.log"; fail=1; fi
done
[ $fail -eq 0 ] || exit 1

[ "$MODE" = build ] && exit 0

# The services the tests use: MariaDB, the SQL Server replacement and the database (scripts/start-services.sh).
[ -x scripts/start-services.sh ] && scripts/start-services.sh

# Tests: tests/*.vbproj (xunit, net48), run under Mono with the xunit console runner.
dotnet build tests/Tests.vbproj $B > "$LOG/tests.log" 2>&1 || { cat "$LOG/tests.log"; exit 1; }
RUNNER=$(ls "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe)
export MONO_IOMAP=all
run_tests() {
  rm -f "$OUT"/test-results.xml
  if [ -z "${DISPLAY:-}" ] && command -v xvfb-run > /dev/null; then
    timeout 2400 xvfb-run -a -s "-screen 0 1280x1024x24" mono "$RUNNER" "$RUN"/Tests.dll -noappdomain -parallel none -xml "$OUT"/test-results.xml
  else
    timeout 2400 mono "$RUNNER" "$RUN"/Tests.dll -noappdomain -parallel none -xml "$OUT"/test-results.xml
  fi
}
set +e
run_tests; rc=$?
# libgdiplus (under Mono's System.Drawing) now and then aborts in its own font clean-up ("double free or corruption"
# in GdipDeleteFont, on the finalizer thread); the runner then dies before it writes its results. Such a run (not one
# that timed out) is made once more.
if [ ! -f "$OUT"/test-results.xml ] && [ $rc -ne 124 ]; then echo "the test run died in native code (rc $rc); once more"; run_tests; rc=$?; fi
set -e
OUT=$OUT python3 - <<'PY'
import os, xml.etree.ElementTree as E
a = E.parse(os.environ["OUT"] + "/test-results.xml").getroot().find("assembly")
print(f"{a.get('passed')} passed, {int(a.get('failed')) + int(a.get('errors', 0))} failed, {a.get('skipped')} skipped")
PY
exit $rc
