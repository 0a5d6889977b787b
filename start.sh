#!/usr/bin/env bash
# Starts WindowsPatchLoader with mono, with the stand-ins of stubs/ in place of the Windows hosts.
# Build first (see README.md). Runs in the current folder, which becomes the download folder.
set -eu
top=$(cd "$(dirname "$0")" && pwd)
export MONO_IOMAP=all
export WUAPI_CATALOGUE=${WUAPI_CATALOGUE:-$top/stubs/WUApiLib/catalogue.xml}
exec mono "$top/src/bin/Debug/net48/WindowsPatchLoader.exe"
