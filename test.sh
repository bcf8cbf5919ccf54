#!/bin/bash
# Builds everything, starts the stand-in service (stubs/), runs all the tests under Mono, stops it.
set -euo pipefail
cd "$(dirname "$0")"
for project in stubs tests example; do dotnet build -c Release "$project"; done
mono stubs/bin/Release/net48/WsForWechatStandIn.exe 8090 &
trap "kill $!" EXIT
for i in $(seq 50); do (exec 3<>/dev/tcp/127.0.0.1/8090) 2>/dev/null && break; sleep 0.2; done
mono tests/bin/Release/net48/Tests.exe -noColor
