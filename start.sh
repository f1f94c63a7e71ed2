#!/usr/bin/env bash
# Builds COD2SM and the stand-ins in stubs/, puts the stand-ins beside COD2SM.exe, starts the
# stand-in game server on 127.0.0.1:28960, then starts the program from its own folder.
set -e
cd "$(dirname "$0")"
out="$PWD/src/bin/Debug/net48"
dotnet build src/COD2SM.vbproj -nologo -v q
for stub in CoD2MP_s RegEdit GameServer; do
  dotnet build "stubs/$stub/$stub.vbproj" -nologo -v q -p:OutDir="$out/"
done
# The server editor writes its .reg files to C:\, which MONO_IOMAP maps to the folder C: here.
mkdir -p "$out/C:"
mono "$out/GameServer.exe" 28960 "$PWD/stubs/GameServer/server.cfg" &
trap "kill $!" EXIT
cd "$out"
MONO_IOMAP=all mono COD2SM.exe
