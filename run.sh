#!/bin/bash
# Builds and tests both programs, or starts one of them, on Mono (see README.md).
#   bash run.sh test                     build both programs and run the tests under Xvfb
#   bash run.sh TODOchecker [file.omi]   start TODOchecker on the display in $DISPLAY
#   bash run.sh todoadmin                start todoadmin beside TODOchecker.exe
set -e
top=$(cd "$(dirname "$0")" && pwd)
packages=${NUGET_PACKAGES:-$HOME/.nuget/packages}
# The code's paths are written with backslashes.
export MONO_IOMAP=all
# Mono's help viewer: the desktop's opener, as for web pages and documents.
export MONO_HELP_VIEWER=${MONO_HELP_VIEWER:-xdg-open}
# Mono's machine registry: a writable copy, outside the repository, of the seed in stubs/registry.
seed_registry() {
    mkdir -p "$MONO_REGISTRY_PATH"
    cp -rn "$top/stubs/registry/." "$MONO_REGISTRY_PATH"
}
# The printer stand-in: cups with cups-pdf as the default printer, where cups is installed.
printer() {
    command -v cupsd >/dev/null || return 0
    # lpstat -r answers 0 whether or not the scheduler runs; its text tells.
    running() { lpstat -r 2>/dev/null | grep -q "is running"; }
    running || cupsd
    for i in $(seq 50); do running && break; sleep 0.1; done
    lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -E -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd
    lpadmin -d PDF
}
case "$1" in
test)
    dotnet build "$top/tests/Tests.vbproj" -nologo -v:q
    # The tests get a registry and a home folder of their own.
    export MONO_REGISTRY_PATH=$(mktemp -d) HOME=$(mktemp -d)
    seed_registry
    printer || echo "run.sh: the printer stand-in (cups-pdf) could not be set up" >&2
    console="$packages/nunit.consolerunner/3.16.3/tools/nunit3-console.exe"
    tests() { xvfb-run -a -s "-screen 0 1400x1000x24" "$@" --inprocess --noresult; }
    # The timer's tests run with the clock set to just before 09:00 (see tests/Timer_tests.vb).
    status=0
    tests mono "$console" "$top/tests/bin/Tests.dll" --where "cat != Clock" || status=$?
    tests faketime -f "@$(date +%F) 08:59:57" mono "$console" "$top/tests/bin/Tests.dll" --where "cat == Clock" || status=$?
    exit $status
    ;;
TODOchecker|todoadmin)
    export MONO_REGISTRY_PATH=${MONO_REGISTRY_PATH:-$HOME/.todochecker/registry}
    seed_registry
    printer || echo "run.sh: the printer stand-in (cups-pdf) could not be set up" >&2
    exec mono "$top/bin/$1.exe" "${@:2}"
    ;;
*)
    sed -n '2,5p' "$0"
    exit 2
    ;;
esac
