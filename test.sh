#!/usr/bin/env bash
# Builds the program, the web service stand-in and the tests, and runs the tests under Mono.
set -euo pipefail
cd "$(dirname "$0")"
. scripts/common.sh
install_needs
settings=$(mktemp -d)
trap 'stop_started; rm -rf "$settings"' EXIT
# The settings that the tests save go to a temporary folder, away from the user's own.
export XDG_DATA_HOME="$settings" MONO_IOMAP=all
need_display
start_stub >"$settings/stub.log"
export RSG_STUB_URL="$STUB_URL"
dotnet test tests/RequestSlipGenerator.Tests
