#!/bin/bash
# Installs what is missing, starts the stand-ins, builds and runs the tests (under Mono, on Xvfb).
set -e
cd "$(dirname "$0")"
bash stubs/start.sh
dotnet build -nologo -v q tests/InstaladorServidor.Tests/InstaladorServidor.Tests.vbproj
export PATH="$PWD/stubs/cmd/bin/Debug:$PATH" MONO_IOMAP=all LANG=pt_BR.UTF-8 DOTNET_CLI_UI_LANGUAGE=en
timeout 1200 xvfb-run -a -s "-screen 0 1024x768x24" dotnet test --no-build -nologo tests/InstaladorServidor.Tests/InstaladorServidor.Tests.vbproj
