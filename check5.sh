#!/usr/bin/env bash
# Builds, tests and starts Check5 under Mono on Debian.
#   ./check5.sh build   install what is missing (apt-get), build the program, its tests and stubs/
#   ./check5.sh test    build, then run the tests under Xvfb with a scratch HOME
#   ./check5.sh start   build if needed, then start Check5 (under xvfb-run when there is no display)
#   ./check5.sh update-server FOLDER [PORT]
#                       serve FOLDER as the update web server (stubs/UpdateServer), by default on the
#                       port that start's http_proxy names
set -euo pipefail
root=$(cd "$(dirname "$0")" && pwd)
exe="$root/src/bin/Debug/net48/Check5.exe"

install_missing() {
  local need=()
  command -v mono >/dev/null || need+=(mono-complete)
  command -v xvfb-run >/dev/null || need+=(xvfb xauth)
  command -v xdg-open >/dev/null || need+=(xdg-utils)
  command -v gcc >/dev/null || need+=(gcc)
  [ -f /usr/share/fonts/truetype/liberation/LiberationSans-Regular.ttf ] || need+=(fonts-liberation)
  if [ ${#need[@]} -gt 0 ]; then
    apt-get update -q
    DEBIAN_FRONTEND=noninteractive apt-get install -y -q "${need[@]}"
  fi
}

build() {
  install_missing
  dotnet build "$root/tests/Check5.Tests.vbproj" -nologo -v q
  # The stand-ins of stubs/: shell32.dll and wininet.dll as native libraries, and the update server.
  mkdir -p "$root/stubs/lib"
  gcc -shared -fPIC -O2 -o "$root/stubs/lib/libshell32.so" "$root/stubs/shell32.c"
  gcc -shared -fPIC -O2 -o "$root/stubs/lib/libwininet.so" "$root/stubs/wininet.c"
  dotnet build "$root/stubs/UpdateServer/UpdateServer.vbproj" -nologo -v q
}

# The stand-ins of stubs/ that the program needs at run time: where Mono finds the native
# libraries, and the proxy that sends the update URLs to the local update server.
stub_env() {
  export LD_LIBRARY_PATH="$root/stubs/lib${LD_LIBRARY_PATH:+:$LD_LIBRARY_PATH}"
  export MONO_IOMAP=all
  export FONTCONFIG_FILE="$root/stubs/fonts.conf"
  export http_proxy="${CHECK5_UPDATE_PROXY:-http://127.0.0.1:8089}"
}

case "${1:-}" in
  build) build ;;
  test)
    build
    stub_env
    runner=$(ls -d "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/nunit.consolerunner/*/tools | tail -n 1)
    export HOME=$(mktemp -d)
    cd "$root/tests/bin/Debug/net48"
    log=$(mktemp)
    set +e
    timeout 1800 xvfb-run -a mono "$runner/nunit3-console.exe" Check5.Tests.dll --inprocess --workers=0 --noresult 2>&1 | tee "$log"
    rc=${PIPESTATUS[0]}
    set -e
    sed -n 's/.*Test Count: [0-9]*, Passed: \([0-9]*\), Failed: \([0-9]*\).*/\1 passed, \2 failed/p' "$log"
    exit "$rc"
    ;;
  start)
    [ -f "$exe" ] || build
    stub_env
    if [ -n "${DISPLAY:-}" ]; then exec mono "$exe"; else exec xvfb-run -a mono "$exe"; fi
    ;;
  update-server)
    [ -f "$root/stubs/UpdateServer/bin/Debug/net48/UpdateServer.exe" ] || build
    exec mono "$root/stubs/UpdateServer/bin/Debug/net48/UpdateServer.exe" "${2:?folder}" "${3:-8089}"
    ;;
  *) echo "usage: $0 build|test|start|update-server FOLDER [PORT]" >&2; exit 2 ;;
esac
