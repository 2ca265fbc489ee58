#!/usr/bin/env bash
# Starts torroTec in the working folder given (default: the current one), with the stand-ins of stubs/.
set -e
top=$(cd "$(dirname "$0")" && pwd)
install -D -t /windows/system32 "$top/stubs/intvlp.exe" "$top/stubs/netsh.exe"
dotnet build "$top/src" -c Release -v q -nologo -clp:ErrorsOnly
cd "${1:-.}"
PATH="$top/stubs:$PATH" exec mono "$top/src/bin/Release/net48/torroTec.exe"
