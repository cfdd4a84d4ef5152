#!/bin/bash
# Builds everything into bin/: the C stand-ins in stubs/ (gcc), the solution (dotnet build),
# the SQLite data files daten_initial_v1.dat and Sprachen.spr.
# "./build.sh test" then builds the tests and runs them under Mono; the last line is
# "N passed, N failed".
set -e
cd "$(dirname "$0")"
ROOT=$PWD
mkdir -p bin

# C stand-ins: stubs/<name>/*.c becomes bin/lib<name>.so.
for dir in stubs/*/; do
    name=$(basename "$dir")
    if ls "$dir"*.c >/dev/null 2>&1; then
        gcc -shared -fPIC -O2 -Wall -o "bin/lib$name.so" "$dir"*.c -ldl
    fi
done
stubs/devices/build.sh bin
install -m 755 stubs/xcopy/xcopy bin/xcopy

dotnet build MedicalEDA.slnx -nologo -v:q -clp:ErrorsOnly

# Data files next to the programs, made from the SQL that ships with the main program.
rm -f bin/daten_initial_v1.dat bin/Sprachen.spr
sqlite3 bin/daten_initial_v1.dat < MedicalEDA/data/daten.sql
sqlite3 bin/Sprachen.spr < MedicalEDA/data/Sprachen.sql

[ "$1" = "test" ] || exit 0

dotnet build tests/Tests.vbproj -nologo -v:q -clp:ErrorsOnly
RUNNER=${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48
# The runner runs from tests/bin: code of the programs that runs in the tests finds its files
# (Sprachen.spr, daten_initial_v1.dat) beside the running exe (Application.StartupPath).
cp "$RUNNER"/* tests/bin/
REPORT=$ROOT/tests/bin/results.xml
rm -f "$REPORT"
set +e
# A display number of its own, away from other runs on the machine; a hung run is ended.
MONO_IOMAP=all timeout 1800 xvfb-run -a -n $((100 + RANDOM % 800)) mono "$ROOT/tests/bin/xunit.console.exe" "$ROOT/tests/bin/Tests.dll" \
    -noappdomain -xml "$REPORT"
set -e
[ -f "$REPORT" ] || { echo "0 passed, 1 failed"; exit 1; }
passed=$(grep -o 'result="Pass"' "$REPORT" | wc -l)
failed=$(grep -o 'result="Fail"' "$REPORT" | wc -l)
echo "$passed passed, $failed failed"
[ "$failed" -eq 0 ] && [ "$passed" -gt 0 ]
