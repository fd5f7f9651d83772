#!/usr/bin/env bash
# Builds the program and its stand-ins, puts the browser-engine stand-in mono-webkit beside the program,
# starts the web stand-in on 127.0.0.1:8089 and the program under Mono with its proxy setting pointed
# there, the browser stand-in stubs/xdg-open first on PATH and MONO_BROWSER_ENGINE=webkit, and stops the
# web stand-in when the program ends.
set -euo pipefail
cd "$(dirname "$0")"
for project in src/AliBayZon.vbproj stubs/WebStandIn/WebStandIn.vbproj stubs/MonoWebKit/MonoWebKit.vbproj; do
  dotnet build -nologo -v q "$project"
done
cp stubs/MonoWebKit/bin/Debug/net48/mono-webkit.dll src/bin/Debug/net48/
mkdir -p logs
mono stubs/WebStandIn/bin/Debug/net48/WebStandIn.exe 8089 logs/contact-form.log >> logs/web-stand-in.log &
server=$!
trap 'kill $server 2>/dev/null' EXIT
sleep 1
PATH="$PWD/stubs:$PATH" XDG_OPEN_LOG="$PWD/logs/browser.log" http_proxy=http://127.0.0.1:8089 MONO_BROWSER_ENGINE=webkit \
  mono src/bin/Debug/net48/AliBayZon.exe
