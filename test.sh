#!/bin/bash
# Builds every part and runs all tests (needs a display in DISPLAY; .ci/run starts Xvfb).
set -euo pipefail
cd "$(dirname "$0")"
# The code runs "ffmpeg.exe " (with a trailing space): both names lead to Debian's ffmpeg.
mkdir -p .bin && ln -sf "$(command -v ffmpeg)" .bin/ffmpeg.exe && ln -sf "$(command -v ffmpeg)" ".bin/ffmpeg.exe "
dotnet build QUADAVO.slnx
RUNNER="${NUGET_PACKAGES:-$HOME/.nuget/packages}/nunit.consolerunner/3.16.3/tools/nunit3-console.exe"
# The tests' projects and settings go to a scratch home folder.
HOME="$(mktemp -d)" PATH="$PWD/.bin:$PATH" MONO_IOMAP=all mono "$RUNNER" tests/bin/Debug/net48/tests.dll --noresult
