#!/usr/bin/env bash
# Builds and starts ABQ-Test under Mono, with the SQL Server stand-in on 127.0.0.1:1433 (its database
# file lies beside the program). Without a DISPLAY it runs under xvfb-run.
set -e
cd "$(dirname "$0")"
dotnet build src/ABQTest.vbproj -v q -nologo
dotnet build stubs/SqlServer/SqlServer.vbproj -v q -nologo
out=src/bin/Debug/net48
mono stubs/SqlServer/bin/Debug/net48/SqlServer.exe 1433 "$out/testresults.db" &
sql=$!
trap 'kill $sql 2>/dev/null' EXIT
export MONO_IOMAP=all
if [ -n "${DISPLAY:-}" ]; then mono "$out/ABQTest.exe"; else xvfb-run -a mono "$out/ABQTest.exe"; fi
