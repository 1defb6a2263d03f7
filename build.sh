#!/usr/bin/env bash
# Builds the stand-ins and the four programs into install/ (one folder, as Watchman starts the others from its own).
set -e
cd "$(dirname "$0")"
for p in stubs/Stubs.vbproj stubs/NATUPNPLib/NATUPNPLib.csproj 001_Watchman/src/Watchman.vbproj 001_Watchman/setup/DemoSetup.vbproj \
         002_Flushdata/src/Flushdata.vbproj 003_PortMap/src/PortMap.csproj 004_VideoCompressor/src/VideoCompressor.vbproj; do
  [ -f "$p" ] || continue
  dotnet build -nologo -clp:ErrorsOnly "$p"
done
mkdir -p install
gcc -shared -fPIC -o install/libwinmm.so stubs/winmm/winmm.c
# Watchman installed in demo state, stamped for the Watchman.exe just built (again after every build).
MONO_IOMAP=all mono install/DemoSetup.exe install
