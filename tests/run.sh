#!/usr/bin/env bash
# Builds the solution and runs every test under Mono and Xvfb.
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build TELVILIO.slnx -nologo -v quiet
# The subtitle service stand-in, over tests/catalogue, with an account, for the download tests.
python3 stubs/opensubtitles/server.py tests/catalogue --port 8765 --user tester --password secret &
service=$!
trap 'kill $service' EXIT
cd tests/bin/Debug/net48
MONO_IOMAP=all MONO_REGISTRY_PATH="$(mktemp -d)" xvfb-run -a -s "-noreset -screen 0 1280x1024x24" \
  mono xunit.console.exe TELVILIO.Tests.dll -parallel none -noappdomain "$@"
