#!/usr/bin/env bash
# Builds and starts the program from its output folder, with the BBS stand-in (stubs/bbs)
# listening on 127.0.0.1:80 under kakiko's server name; the stand-in stops when the program ends.
# Needs root (port 80, /etc/hosts) and a display (under Xvfb: xvfb-run -a ./start.sh).
set -e
cd "$(dirname "$0")"
dotnet build src -nologo -v q
dotnet build stubs/bbs -nologo -v q
grep -q '^127\.0\.0\.1 live24\.2ch\.net$' /etc/hosts || echo '127.0.0.1 live24.2ch.net' >> /etc/hosts
export MONO_IOMAP=all
mono stubs/bbs/bin/Debug/net48/bbs.exe stubs/bbs/threads &
bbs=$!
trap 'kill $bbs' EXIT
cd src/bin/Debug/net48
mono WindowsApplication1.exe
