#!/usr/bin/env bash
# Builds the page, the stand-ins, the example host and the tests, and runs the tests under Mono and
# Xvfb (README.md). Installs the Debian packages it needs first.
set -euo pipefail
cd "$(dirname "$0")/.."
need=""
for p in mono-devel libgdiplus xvfb xauth fonts-dejavu-core poppler-utils; do
  dpkg -s "$p" >/dev/null 2>&1 || need="$need $p"
done
if [ -n "$need" ]; then
  sudo=""; [ "$(id -u)" = 0 ] || sudo=sudo
  $sudo apt-get update
  DEBIAN_FRONTEND=noninteractive $sudo apt-get install -y $need
fi
dotnet build tests/Tests.vbproj
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
MONO_IOMAP=all xvfb-run -a -s "-screen 0 1024x768x24" mono "$runner" tests/bin/Debug/net48/Tests.dll -parallel none -noshadow
