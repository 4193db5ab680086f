#!/usr/bin/env bash
# Builds the program and its tests, then runs every test class under Mono in a virtual X display,
# each class in a process of its own (the program's main form and module state live per process).
# HOME, app data, temp folder and Mono's registry point into a fresh sandbox for each run.
# The last line sums the xunit summaries; a test that hangs three times counts as one failure.
set -e
cd "$(dirname "$0")/.."
dotnet build tests/AIAircraftEditor.Tests/AIAircraftEditor.Tests.vbproj -c Release -nologo -v q
runner="$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
# The runner is run from a copy beside the program, so Application.StartupPath is the program's folder (as in a real start).
bin=tests/AIAircraftEditor.Tests/bin/Release/net48
cp "$(dirname "$runner")"/xunit.console.exe* "$(dirname "$runner")"/xunit.runner.*.dll "$bin/"
box="$(mktemp -d)"
mkdir -p "$box/home/Desktop" "$box/config" "$box/data" "$box/tmp" "$box/registry"
export HOME="$box/home" XDG_CONFIG_HOME="$box/config" XDG_DATA_HOME="$box/data" TMPDIR="$box/tmp" \
       MONO_REGISTRY_PATH="$box/registry" MONO_IOMAP=all
set +e
classes=$(grep -ho "^Public Class [A-Za-z]*Tests" tests/AIAircraftEditor.Tests/*.vb | awk '{print "AI_Aircraft_Editor.Tests." $3}')
# Arguments (e.g. -class X or -method Y) run just those tests, in one process.
if [ $# -gt 0 ]; then
    xvfb-run -a mono "$bin/xunit.console.exe" "$bin/AIAircraftEditor.Tests.exe" -noappdomain -parallel none "$@"
    exit $?
fi
total=0; errors=0; failed=0; skipped=0
# Runs the tests the arguments name in one process under a time limit; $line is its summary, if any.
run() {
    local limit=$1; shift
    xvfb-run -a timeout -k 5 "$limit" mono "$bin/xunit.console.exe" "$bin/AIAircraftEditor.Tests.exe" -noappdomain -parallel none "$@" 2>&1 | tee "$out"
    line=$(grep -E 'Total: [0-9]+, Errors: [0-9]+, Failed: [0-9]+' "$out" | tail -1)
}
add() {
    total=$((total + $(sed -E 's/.*Total: ([0-9]+).*/\1/' <<<"$line")))
    errors=$((errors + $(sed -E 's/.*Errors: ([0-9]+).*/\1/' <<<"$line")))
    failed=$((failed + $(sed -E 's/.*Failed: ([0-9]+).*/\1/' <<<"$line")))
    skipped=$((skipped + $(sed -E 's/.*Skipped: ([0-9]+).*/\1/' <<<"$line")))
}
for class in $classes; do
    out="$box/$class.log"
    run 120 -class "$class"
    if [ -n "$line" ]; then add; continue; fi
    echo "$class: no summary (hung or crashed); its tests run one per process"
    # Mono's X11 layer can freeze or crash a run (the program's loading animation is a second UI
    # thread), so the tests of such a class are run one per process, each up to three times.
    file=$(grep -l "^Public Class ${class##*.}\b" tests/AIAircraftEditor.Tests/*.vb)
    for method in $(awk '/<(Fact|Theory)/{f=1} f && /Public Sub /{match($0, /Public Sub [A-Za-z0-9_]+/); print substr($0, RSTART + 11, RLENGTH - 11); f=0}' "$file"); do
        for try in 1 2 3; do
            run 90 -method "$class.$method"
            [ -n "$line" ] && break
        done
        if [ -n "$line" ]; then add; else echo "$class.$method: no summary (hung or crashed)"; errors=$((errors + 1)); total=$((total + 1)); fi
    done
done
echo "=== ALL TEST CLASSES ==="
echo "   AIAircraftEditor.Tests  Total: $total, Errors: $errors, Failed: $failed, Skipped: $skipped"
[ "$total" -gt 0 ] && [ $((errors + failed)) -eq 0 ]
