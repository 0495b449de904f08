#!/usr/bin/env bash
# Builds the solution and runs the tests with xunit's console runner under Mono and Xvfb;
# closes with the line "N passed, N failed".
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build RalroZo.sln -c Release -nologo -v q
bash db/hazirla.sh
bash stubs/Smtp/smtp.sh
export MONO_IOMAP=all
if [ -z "${DISPLAY:-}" ]; then
  n=90; while [ -e /tmp/.X$n-lock ]; do n=$((n+1)); done
  Xvfb :$n -screen 0 1280x1024x24 >/dev/null 2>&1 & xvfb=$!
  trap 'kill $xvfb' EXIT
  export DISPLAY=:$n; sleep 1
fi
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
set +e
LANG=tr_TR.UTF-8 mono "$runner" tests/RalroZo.Tests/bin/Release/RalroZo.Tests.dll -parallel none 2>&1 | tee /tmp/ralrozo-xunit.log
set -e
python3 - /tmp/ralrozo-xunit.log <<'PY'
import re, sys
m = re.search(r"Total: (\d+), Errors: (\d+), Failed: (\d+), Skipped: (\d+)", open(sys.argv[1], errors="replace").read())
if not m:
    print("0 passed, 1 failed"); sys.exit(1)
total, errors, failed, skipped = map(int, m.groups())
print(f"{total - errors - failed - skipped} passed, {failed + errors} failed" + (f", {skipped} skipped" if skipped else ""))
sys.exit(1 if failed + errors or total == 0 else 0)
PY
