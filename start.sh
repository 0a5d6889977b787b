#!/usr/bin/env bash
# Starts WindowsPatchLoader with mono, with the stand-ins of stubs/ in place of the Windows hosts.
# Build first (see README.md). Runs in the current folder, which becomes the download folder.
set -eu
top=$(cd "$(dirname "$0")" && pwd)
export MONO_IOMAP=all
export WUAPI_CATALOGUE=${WUAPI_CATALOGUE:-$top/stubs/WUApiLib/catalogue.xml}
# The Windows tools: expand.exe where Mono looks for C:\Windows\System32\expand.exe, and the
# explorer.exe stand-in on PATH.
mkdir -p /Windows/System32
ln -sf "$top/stubs/bin/expand.exe" /Windows/System32/expand.exe
export PATH=$top/stubs/opener:$top/stubs/bin:$PATH
# The patch-catalogue and download servers: the stand-in serves PATCH_FOLDER on 127.0.0.1, and the
# program reaches it as its HTTP proxy, so the addresses in the code stay as written.
export PATCH_FOLDER=${PATCH_FOLDER:-$top/stubs/PatchServer/files}
port=${PATCH_PORT:-8089}
mono "$top/stubs/bin/PatchServer.exe" "$PATCH_FOLDER" "$port" &
trap 'kill $!' EXIT
export http_proxy=http://127.0.0.1:$port/
mono "$top/src/bin/Debug/net48/WindowsPatchLoader.exe"
