#!/usr/bin/env bash
# Builds and starts Request Slip Generator under Mono, with the licence and version service
# stand-in from stubs/ on a free localhost port; the stand-in stops when the program exits.
set -euo pipefail
cd "$(dirname "$0")"
. scripts/common.sh
install_needs
trap stop_started EXIT
need_display
dotnet build src -nologo -v q
start_stub
echo "Licence and version service stand-in: $STUB_URL"
program=src/bin/Debug/net48/RequestSlipGenerator.exe
sed -i "s#<value>[^<]*webservices.asmx</value>#<value>$STUB_URL</value>#" "$program.config"
MONO_IOMAP=all mono "$program" "$@"
