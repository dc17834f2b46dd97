#!/bin/bash
# Builds both programs and runs every test (under Xvfb: the tests open Windows Forms).
# DrameNex's tests get their own registry store and home folder.
set -euo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all
xvfb-run -a dotnet test 002_DrameNexHelper/tests -nologo
store=$(mktemp -d)
trap 'rm -rf "$store"' EXIT
mkdir -p "$store/registry" "$store/home"
MONO_REGISTRY_PATH="$store/registry" HOME="$store/home" xvfb-run -a dotnet test 001_DrameNex/tests -nologo
