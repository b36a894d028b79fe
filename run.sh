#!/usr/bin/env bash
# ./run.sh start: builds and starts the program; ./run.sh test: builds and runs the tests.
# Both first build the stand-ins in stubs/ and start the controller stand-in on /dev/ttyUSB0,
# then run mono with the pty library preloaded and stubs/ on the library path, in a private
# mount namespace where every /dev/ttyS* is /dev/null (the program probes every serial port).
set -e
cd "$(dirname "$0")"
mode=${1:-start}
mkdir -p stubs/lib
gcc -shared -fPIC -O2 -o stubs/lib/libptyioctl.so stubs/ptyioctl/ptyioctl.c -ldl
gcc -shared -fPIC -O2 -o stubs/lib/libshell32.so stubs/shell32/shell32.c
dotnet build -nologo -v q stubs/controller/Controller.vbproj
if [ "$mode" = test ]; then dotnet build -nologo -v q tests/Tests.vbproj; else dotnet build -nologo -v q src/WindowsApplication1.vbproj; fi

mono stubs/controller/bin/Debug/net48/Controller.exe /dev/ttyUSB0 &
standin=$!
trap 'kill $standin 2>/dev/null; rm -f /dev/ttyUSB0' EXIT
sleep 2

export LD_PRELOAD=$PWD/stubs/lib/libptyioctl.so LD_LIBRARY_PATH=$PWD/stubs/lib${LD_LIBRARY_PATH:+:$LD_LIBRARY_PATH}
if [ "$mode" = test ]; then
    packages=$(dotnet nuget locals global-packages -l | sed "s/^global-packages: //")
    run=(mono "$packages/nunit.consolerunner/3.16.3/tools/nunit3-console.exe" tests/bin/Debug/net48/Tests.dll --noresult "${@:2}")
else
    run=(mono src/bin/Debug/net48/WindowsApplication1.exe)
fi
unshare -m sh -c 'for p in /dev/ttyS*; do mount --bind /dev/null "$p"; done; exec "$@"' sh "${run[@]}"
