#!/usr/bin/env bash
# Builds the solution and runs every test project (tests/*.Tests) with xunit.runner.console under Mono and Xvfb.
# Last line: "N passed, N failed". Exit code is non-zero when the build or a test fails.
set -u
cd "$(dirname "$0")"
export MONO_IOMAP=all LANG=it_IT.UTF-8 LC_ALL=it_IT.UTF-8
dotnet build GesLab.sln -c Release -nologo -v q -clp:ErrorsOnly -m:4 || { echo "0 passed, 1 failed"; exit 1; }
# a private copy of the runner: the programs' tests write their GesLab.Ini beside it (their Application.StartupPath)
mkdir -p TestResults
rm -rf TestResults/runner && cp -r ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net452 TestResults/runner
runner=TestResults/runner/xunit.console.exe
passed=0; failed=0; rc=0
# each run starts its Xvfb on a display number of its own (-n, -a skips those in use): a server that is still closing
# removes its socket when it ends, which would cut off a new server on the same number
display=100
xvfb() { display=$((display + 1)); timeout 1500 xvfb-run -a -n "$display" -s "-screen 0 1600x1000x24" "$@"; }
run() {  # run <dll> <xml> [filters...]; a class whose run fails is run once more (the GUI tests depend on timing)
  if ! xvfb mono "$runner" "$1" -noshadow -xml "$2" "${@:3}"; then
    echo "-- failed, running once more: ${*:3}"
    xvfb mono "$runner" "$1" -noshadow -xml "$2" "${@:3}" || rc=1
  fi
  if [ -f "$2" ]; then
    p=$(grep -o '<assembly [^>]*' "$2" | grep -o ' passed="[0-9]*"' | grep -o '[0-9]*' | paste -sd+ | bc)
    f=$(grep -o '<assembly [^>]*' "$2" | grep -o ' failed="[0-9]*"' | grep -o '[0-9]*' | paste -sd+ | bc)
    passed=$((passed + ${p:-0})); failed=$((failed + ${f:-0}))
  else
    failed=$((failed + 1))
  fi
}
for dll in tests/*.Tests/bin/Release/net48/*.Tests.dll; do
  [ -f "$dll" ] || continue
  name=$(basename "$dll" .dll)
  echo "== $name"
  # each test class in a process of its own: the programs keep their settings in modules (shared state)
  classes=$(monodis --typedef "$dll" 2>/dev/null | sed -n 's/^[0-9]*: \([A-Za-z0-9_.]*Tests\) (.*/\1/p')
  others=()
  for c in $classes; do
    run "$dll" "TestResults/$name.$c.xml" -class "$c"
    others+=(-noclass "$c")
  done
  run "$dll" "TestResults/$name.xml" "${others[@]}"
done
echo "$passed passed, $failed failed"
[ "$failed" -eq 0 ] && [ "$rc" -eq 0 ]
