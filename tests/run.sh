# Builds everything and runs the tests under Mono, with the stand-ins that stubs/env.sh brings
# up, in a fresh working folder. Ends with the line "N passed, N failed".
ROOT="$(cd "$(dirname "$0")/.." && pwd)"
WORK="$(mktemp -d)"
CLOUD_PORT="${CLOUD_PORT:-8889}"
source "$ROOT/stubs/env.sh" || exit 1
RUNNER="$(ls -d "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/xunit.runner.console/2.9.3/tools/net472)"
cp "$RUNNER"/* "$BUILD/app/"
export CLOUD_TEST_URL="http://127.0.0.1:$CLOUD_PORT" SELVALIA_TEST_WORK="$WORK"
cd "$WORK"
echo "Working folder: $WORK"
mono "$BUILD/app/xunit.console.exe" "$BUILD/app/SelvaLia.Tests.dll" -noshadow -parallel none -nologo "$@" > "$WORK/tests.log" 2>&1
cat "$WORK/tests.log"
kill $CLOUD_PID $XVFB_PID 2>/dev/null
SUMMARY=$(grep -E "Total: [0-9]+" "$WORK/tests.log" | tail -1)
TOTAL=$(echo "$SUMMARY" | sed -E 's/.*Total: ([0-9]+).*/\1/')
FAILED=$(echo "$SUMMARY" | sed -E 's/.*Failed: ([0-9]+).*/\1/')
ERRORS=$(echo "$SUMMARY" | sed -E 's/.*Errors: ([0-9]+).*/\1/')
[ -n "$TOTAL" ] || { echo "0 passed, 1 failed"; exit 1; }
SKIPPED=$(echo "$SUMMARY" | sed -E 's/.*Skipped: ([0-9]+).*/\1/')
echo "$((TOTAL - FAILED - SKIPPED)) passed, $((FAILED + ERRORS)) failed"
[ "$((FAILED + ERRORS))" = 0 ]
