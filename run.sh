#!/usr/bin/env bash
# ./run.sh test   builds everything, starts the monitors' display and runs all tests on it.
# ./run.sh start  builds and starts EasyMon on the monitors' display (or on $DISPLAY), with trayer.
set -eu
here=$(cd "$(dirname "$0")" && pwd)
cd "$here"

install() {
    local need="" p
    for p in mono-runtime mono-devel xserver-xorg-core xserver-xorg-video-dummy trayer xdotool x11-apps gcc libx11-dev libxinerama-dev; do
        dpkg -s "$p" >/dev/null 2>&1 || need="$need $p"
    done
    if [ -n "$need" ]; then
        apt-get update -q
        DEBIAN_FRONTEND=noninteractive apt-get install -y -q $need
    fi
    # nodelete: Mono unloads the library as it ends, and a hook's thread, which Windows would end
    # with the program, would run on in code that is gone.
    gcc -shared -fPIC -O2 -Wl,-z,nodelete -o stubs/user32/libuser32.so stubs/user32/user32.c -lX11 -lXinerama -lpthread
}

# Xorg's dummy driver with three monitors side by side (stubs/xorg-monitors.conf).
monitors() {
    local n=20
    while [ -e /tmp/.X11-unix/X$n ] || [ -e /tmp/.X$n-lock ]; do n=$((n + 1)); done
    Xorg :$n -config "$here/stubs/xorg-monitors.conf" -noreset -nolisten tcp -logfile "/tmp/easymon-xorg-$n.log" >/dev/null 2>&1 &
    xorg=$!
    trap 'kill $xorg 2>/dev/null || true' EXIT
    for _ in $(seq 100); do [ -e /tmp/.X11-unix/X$n ] && break; sleep 0.1; done
    export DISPLAY=:$n
}

# Mono's X input method support crashes now and then on a key typed into its windows.
export MONO_WINFORMS_XIM_STYLE=disabled
export LD_LIBRARY_PATH="$here/stubs/user32${LD_LIBRARY_PATH:+:$LD_LIBRARY_PATH}"

case "${1:-}" in
test)
    install
    dotnet build tests/Tests.vbproj -c Release -nologo -v q
    monitors
    runner=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe
    # A new user and an empty machine registry: My.Settings and the Run keys start afresh.
    export HOME=$(mktemp -d) MONO_REGISTRY_PATH=$(mktemp -d)
    mono "$runner" tests/bin/Release/net48/Tests.dll -parallel none -noappdomain
    ;;
start)
    install
    dotnet build EasyMon/EasyMon.vbproj -c Release -nologo -v q
    [ -n "${DISPLAY:-}" ] || monitors
    echo "DISPLAY=$DISPLAY"
    trayer --edge top --align right --widthtype request --height 24 >/dev/null 2>&1 &
    tray=$!
    mono EasyMon/bin/Release/net48/EasyMon.exe || true
    kill $tray 2>/dev/null || true
    ;;
*)
    echo "usage: ./run.sh test | start" >&2
    exit 2
    ;;
esac
