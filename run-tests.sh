#!/usr/bin/env bash
# Installs what this machine lacks, builds C4Timekeeper and its tests, and runs all tests under Xvfb.
set -euo pipefail
cd "$(dirname "$0")"
need=""
for p in mono-complete xvfb xauth libgdiplus fonts-font-awesome fonts-material-design-icons-iconfont xdg-utils; do
  dpkg -s "$p" >/dev/null 2>&1 || need="$need $p"
done
if [ -n "$need" ]; then
  apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $need >/dev/null
fi
# The licence tests start the licence server stand-in on port 80; both host names the code calls point at it.
grep -q "www.license-server.example" /etc/hosts || echo "127.0.0.1 www.license-server.example www.google.com" >> /etc/hosts
dotnet build tests/C4Timekeeper.Tests.vbproj -nologo -v q
runner="$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
export MONO_IOMAP=all
# Mono's file dialog starts in the last folder it kept in ~/.mono; where that folder is gone, it stops
# on a message box. The tests run with a home of their own, so no earlier run decides where it starts.
export HOME="$(mktemp -d)"
cd tests/bin/Debug/net48
set +e
# A test that waits for good is named after a minute (xunit.runner.json) and stopped after 15.
timeout 900 xvfb-run -a -s "-screen 0 1280x1024x24" mono "$runner" C4Timekeeper.Tests.dll -noshadow -parallel none | tee /tmp/c4t-tests.log
rc=${PIPESTATUS[0]}
set -e
awk '/Total:/ { gsub(",", ""); for (i = 1; i <= NF; i++) { if ($i == "Total:") t = $(i+1); if ($i == "Failed:") f = $(i+1); if ($i == "Errors:") e = $(i+1) } }
     END { printf "%d passed, %d failed\n", t - f - e, f + e }' /tmp/c4t-tests.log
exit $rc
