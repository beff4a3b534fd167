#!/usr/bin/env bash
# Builds The Labeler and starts it under Mono from its output folder, where TheLabeler.Exe.Config
# and the Templates and Labels folders are found. MONO_IOMAP=all lets its backslash paths resolve.
set -e
cd "$(dirname "$0")"
dotnet build TheLabeler/src/TheLabeler.vbproj -v q -nologo
cd TheLabeler/src/bin/Debug/net48
MONO_IOMAP=all exec mono TheLabeler.exe
