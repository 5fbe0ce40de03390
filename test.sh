#!/usr/bin/env bash
# Builds both programs and the stand-ins, then runs the tests under Mono with the stand-ins the
# monitor needs: the registry's server keys, the licence agent and the Windows programs on PATH.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build monitor.slnx
export MONO_IOMAP=all PATH="$PWD/stubs/bin:$PATH"
mono bin/RegistrySeed.exe
mono bin/LicenceAgent.exe &
agent=$!
trap 'kill $agent 2>/dev/null || true' EXIT
dotnet test tests/tests.vbproj --no-build
