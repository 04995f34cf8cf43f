#!/bin/bash
# Builds both programs, the stand-ins in stubs/ and the test projects (AllSports.sln).
set -euo pipefail
cd "$(dirname "${BASH_SOURCE[0]}")"
exec dotnet build AllSports.sln -nologo -v q "$@"
