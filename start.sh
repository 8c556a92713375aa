#!/usr/bin/env bash
# Starts a module stand-in (stubs/module.py) on COM7 and the program beside it.
# Usage: ./start.sh [MODEL VERSION ROLE SERIAL]   (default: RC35 V2.0 coordinator 0001)
set -e
cd "$(dirname "$0")"
gcc -shared -fPIC -o stubs/ptyfix.so stubs/ptyfix.c -ldl
dotnet build src/App.vbproj -nologo -v q
out=src/bin/Debug/net48
export MONO_IOMAP=all MONO_REGISTRY_PATH=$PWD/$out/registry
python3 stubs/module.py COM7 "${1:-RC35}" "${2:-V2.0}" "${3:-coordinator}" "${4:-0001}" --dir $out &
trap "kill $! 2>/dev/null" EXIT
while [ ! -e $out/COM7 ]; do sleep 0.2; done
cd $out && LD_PRELOAD=$OLDPWD/stubs/ptyfix.so mono App.exe
