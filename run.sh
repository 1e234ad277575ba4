#!/bin/bash
# Starts the program as a user runs it: stand-ins running, Mono with MONO_IOMAP=all and LANG=pt_BR.UTF-8,
# working directory src/bin/Debug, on the display in DISPLAY or on a new Xvfb display :99 when there is none.
set -e
cd "$(dirname "$0")"
bash stubs/start.sh
dotnet build -nologo -v q src/InstaladorServidorGestoComercial.vbproj
export PATH="$PWD/stubs/cmd/bin/Debug:$PATH" MONO_IOMAP=all LANG=pt_BR.UTF-8
if [ -z "$DISPLAY" ]; then
    [ -e /tmp/.X11-unix/X99 ] || { Xvfb :99 -screen 0 1024x768x24 >/dev/null 2>&1 & sleep 1; }
    export DISPLAY=:99
    echo "Sem DISPLAY: o programa abre no Xvfb :99"
fi
cd src/bin/Debug
exec mono InstaladorServidorGestoComercial.exe
