#!/usr/bin/env bash
# Starts MiveVia Traffic Planer under Mono with the stand-ins for the hosts this machine lacks:
# a copy of stubs/FS2002 as the Flight Simulator folder, named by the registry value "EXE Path",
# TCompiler.exe and TDecompiler.exe next to the program, and stubs/explorer as the web browser.
set -e
root="$(cd "$(dirname "$0")/.." && pwd)"
export MIVEVIA_RUN="${MIVEVIA_RUN:-$root/run}"
dotnet build "$root/src" -c Release --nologo -v q -clp:ErrorsOnly
if [ ! -d "$MIVEVIA_RUN/FS2002" ]; then
    mkdir -p "$MIVEVIA_RUN"
    cp -r "$root/stubs/FS2002" "$MIVEVIA_RUN/FS2002"
fi
# Mono keeps HKEY_LOCAL_MACHINE as files below $MONO_REGISTRY_PATH/LocalMachine, keys in lower case.
export MONO_REGISTRY_PATH="$MIVEVIA_RUN/registry"
key="$MONO_REGISTRY_PATH/LocalMachine/software/microsoft/microsoft games/flight simulator/8.0"
mkdir -p "$key"
printf '<values>\n<value name="EXE Path" type="string">%s</value>\n</values>\n' "$MIVEVIA_RUN/FS2002" > "$key/values.xml"
# The program's paths hold backslashes, e.g. "WEATHER\icao name.cfg"; MONO_IOMAP resolves them.
export MONO_IOMAP=all
export PATH="$root/stubs:$PATH"
exec mono "$root/src/bin/Release/net48/MiveViaFS2002Traffic.exe" "$@"
