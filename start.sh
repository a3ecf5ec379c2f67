#!/bin/bash
# Builds and starts the program under Mono (needs a display in DISPLAY).
set -euo pipefail
cd "$(dirname "$0")"
# The code runs "ffmpeg.exe " (with a trailing space): both names lead to Debian's ffmpeg.
mkdir -p .bin && ln -sf "$(command -v ffmpeg)" .bin/ffmpeg.exe && ln -sf "$(command -v ffmpeg)" ".bin/ffmpeg.exe "
dotnet build 003_QUADAVO/src/QUADAVO.vbproj
# MONO_IOMAP lets the program's backslash paths work; QUADAVO_DEVICE is the stand-in device's folder.
PATH="$PWD/.bin:$PATH" MONO_IOMAP=all QUADAVO_DEVICE="${QUADAVO_DEVICE:-$HOME/.quadavo_device}" \
    mono 003_QUADAVO/src/bin/Debug/net48/QUADAVO.exe "$@"
