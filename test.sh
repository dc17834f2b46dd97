#!/bin/bash
# Builds both programs and runs every test (under Xvfb: the tests open Windows Forms).
set -euo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all
xvfb-run -a dotnet test 002_DrameNexHelper/tests -nologo
