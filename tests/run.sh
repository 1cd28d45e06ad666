#!/usr/bin/env bash
# Builds the program and its tests, starts the local FTP server the tests upload to and the
# stand-in web server, and runs the tests under Mono. Needs an X display (run it under xvfb-run).
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build tests/Gallerymanager2.Tests -c Release -nologo -v q -clp:ErrorsOnly
dotnet build stubs/VendorWeb -c Release -nologo -v q -clp:ErrorsOnly

free_port() { /usr/bin/python3 -c 'import socket; s=socket.socket(); s.bind(("127.0.0.1", 0)); print(s.getsockname()[1])'; }
export GM_FTP_ROOT=$(mktemp -d) GM_FTP_PORT=$(free_port) GM_FTP_USER=gmtest GM_FTP_PASSWORD=gmsecret
/usr/bin/python3 -m pyftpdlib -i 127.0.0.1 -p "$GM_FTP_PORT" -w -d "$GM_FTP_ROOT" \
    -u "$GM_FTP_USER" -P "$GM_FTP_PASSWORD" >"$GM_FTP_ROOT.log" 2>&1 &
servers=$!
# The stand-in for the maker's web server (online help and version check).
export GM_WEB_PORT=$(free_port) GM_WEB_VERSION=2.1
mono stubs/VendorWeb/bin/Release/net48/VendorWeb.exe "$GM_WEB_PORT" "$GM_WEB_VERSION" >"$GM_FTP_ROOT.web.log" 2>&1 &
servers="$servers $!"
trap 'kill $servers 2>/dev/null' EXIT
sleep 1

out=tests/Gallerymanager2.Tests/bin/Release/net48
MONO_IOMAP=all mono "$out/xunit.console.exe" "$out/Gallerymanager2.Tests.dll" -noappdomain "$@"
