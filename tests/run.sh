#!/bin/bash
# Builds both programs, the stand-ins and the tests, then runs the tests under Xvfb with the stand-ins
# loaded as the README's start command loads them. Ends with "N passed, N failed".
set -e
top=$(cd "$(dirname "$0")/.." && pwd)
dotnet build "$top/tests/tests.vbproj" -nologo -v q -clp:ErrorsOnly
if [ -z "$DISPLAY" ]; then
    Xvfb -displayfd 3 -screen 0 1600x1000x24 3>/tmp/xvfb-$$ 2>/dev/null &
    xvfb=$!
    trap 'kill $xvfb; wait $xvfb; rm -f /tmp/xvfb-$$' EXIT
    while [ ! -s /tmp/xvfb-$$ ]; do sleep 0.2; done
    export DISPLAY=:$(cat /tmp/xvfb-$$)
fi
# Mono's file dialogs start in the user's Desktop folder, which a new machine lacks.
mkdir -p "$HOME/Desktop"
export LD_LIBRARY_PATH="$top/bin" LD_PRELOAD="$top/bin/libkernel32.so" http_proxy=http://127.0.0.1:18080
set +e
mono ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe "$top/tests/bin/tests.dll" -parallel none "$@" > /tmp/xunit-$$.log 2>&1
status=$?
pkill -f "server.py 18080"
cat /tmp/xunit-$$.log
summary=$(grep -E "Total: [0-9]+" /tmp/xunit-$$.log | tail -1)
total=$(echo "$summary" | sed -E 's/.*Total: ([0-9]+).*/\1/')
failed=$(echo "$summary" | sed -E 's/.*Failed: ([0-9]+).*/\1/')
errors=$(echo "$summary" | sed -E 's/.*Errors: ([0-9]+).*/\1/')
rm -f /tmp/xunit-$$.log
echo "$(( ${total:-0} - ${failed:-0} )) passed, $(( ${failed:-0} + ${errors:-0} )) failed"
exit $status
