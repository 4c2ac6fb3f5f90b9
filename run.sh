#!/usr/bin/env bash
# ./run.sh         builds and starts the wizard with the stand-in ZC8TC on /dev/ttyUSB0
# ./run.sh test    builds, starts the stand-in and runs the tests
# Both install what is missing first (Mono, Xvfb, socat) and use Xvfb when no display is set.
set -e
cd "$(dirname "$0")"

need=""
command -v mono >/dev/null || need="$need mono-complete"
command -v Xvfb >/dev/null || need="$need xvfb"
command -v socat >/dev/null || need="$need socat"
if [ -n "$need" ]; then
    sudo=""; [ "$(id -u)" = 0 ] || sudo=sudo
    $sudo apt-get update -qq
    DEBIAN_FRONTEND=noninteractive $sudo apt-get install -y -qq $need >/dev/null
fi

if [ -z "$DISPLAY" ]; then
    Xvfb :91 -screen 0 1024x768x24 >/dev/null 2>&1 &
    xvfb=$!
    export DISPLAY=:91
fi
line=stubs/zc8tc/zc8tc.sh
trap 'bash $line stop; [ -z "$xvfb" ] || kill $xvfb' EXIT

if [ "$1" = test ]; then
    dotnet build tests/EasyZC8TC.Tests -nologo -v q
    # readings of IN1..IN4 and the status word (faults of IN1 and IN8) that the tests expect
    bash $line start 1 2=235 3=-120 4=1234 5=-250 10=2064
    # a scratch HOME holds the program's ini, so that every run starts clean
    HOME=$(mktemp -d) LD_PRELOAD=$(bash $line shim) dotnet test tests/EasyZC8TC.Tests --no-build
else
    dotnet build src -nologo -v q
    bash $line start "$@"
    LD_PRELOAD=$(bash $line shim) mono src/bin/Debug/net48/EasyZC8TC.exe
fi
