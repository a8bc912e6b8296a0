#!/bin/bash
# bash run.sh start : builds and starts the program with its stand-ins (working folder run/)
# bash run.sh test  : builds the program, the stand-ins and the tests, and runs all tests
set -e
top=$(cd "$(dirname "$0")" && pwd)
dotnet build "$top/stubs/server" -nologo -v q
[ "$1" = test ] && dotnet build "$top/tests" -nologo -v q

# The stand-ins: outside servers (HTTP proxy + whois), the browser (rundll32), whois addresses.
export http_proxy=http://127.0.0.1:8087 WHOIS_HOST=127.0.0.1 MONO_IOMAP=all LANG=C.UTF-8
export PATH="$top/stubs/rundll32:$PATH"
mono "$top/stubs/server/bin/Debug/net48/StandIn.exe" 8087 43 > "$top/standin.log" 2>&1 &
standin=$!
trap 'kill $standin 2>/dev/null' EXIT
until grep -q "standin ready" "$top/standin.log"; do
    kill -0 $standin || { cat "$top/standin.log"; exit 1; }
    sleep 0.2
done

display=()
[ -n "$DISPLAY" ] || display=(xvfb-run -a -s "-screen 0 1280x800x24")
if [ "$1" = test ]; then
    packages=$(dotnet nuget locals global-packages --list | sed 's/^[^:]*: *//')
    # Mono now and then fails an assertion while the process exits, after the results are
    # written: the results decide. Its WinForms (libgdiplus) can also crash natively; a run that
    # died before writing its results is run again, up to three times in all.
    for run in 1 2 3; do
        rm -f "$top/tests/results.xml"
        "${display[@]}" timeout -k 10 1800 mono "$packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe" \
            "$top/tests/bin/Debug/net48/WindowsApplication69.Tests.dll" -parallel none -noshadow \
            -xml "$top/tests/results.xml" "${@:2}" || true
        [ -f "$top/tests/results.xml" ] && break
    done
    python3 - "$top/tests/results.xml" <<'PY'
import sys, xml.etree.ElementTree as ET
try:
    a = ET.parse(sys.argv[1]).getroot().find("assembly")
    total, failed = int(a.get("total")), int(a.get("failed")) + int(a.get("errors", 0))
except Exception:
    total, failed = 0, 0
print(f"{total - failed} passed, {failed} failed")
sys.exit(1 if failed or total == 0 else 0)
PY
else
    mkdir -p "$top/run" && cd "$top/run"
    "${display[@]}" mono "$top/src/bin/Debug/net48/WindowsApplication69.exe"
fi
