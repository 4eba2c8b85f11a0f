#!/usr/bin/env bash
# Builds the program, runs its tests, or starts it (see README).
#   ./build.sh          build every project of Program.sln
#   ./build.sh test     build, then run the xunit tests under Mono (inside xvfb-run when there is no display)
#   ./build.sh run      build, then start the program (PRJLOGON.exe) under Mono
set -euo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all
export DOTNET_CLI_TELEMETRY_OPTOUT=1 DOTNET_NOLOGO=1

build() {
  dotnet build Program.sln -clp:ErrorsOnly -v:q -nologo "$@"
}

withx() {
  if [ -n "${DISPLAY:-}" ]; then "$@"; else xvfb-run -a -s "-screen 0 1280x1024x24" "$@"; fi
}

case "${1:-build}" in
  build)
    build ;;
  test)
    build
    runner="$HOME/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
    set +e
    withx timeout 1800 mono "$runner" tests/bin/Debug/Tests.dll -noshadow -parallel none -xml tests/bin/results.xml
    rc=$?
    set -e
    python3 - <<'PY' || true
import xml.etree.ElementTree as ET
a = ET.parse('tests/bin/results.xml').getroot().find('assembly')
print(f"{int(a.get('passed'))} passed, {int(a.get('failed')) + int(a.get('errors', 0))} failed, {a.get('skipped')} skipped")
PY
    exit $rc ;;
  run)
    build
    cd 028_PRJLOGON/src/bin/Debug
    withx mono PRJLOGON.exe ;;
  *)
    echo "usage: $0 [build|test|run]" >&2; exit 2 ;;
esac
