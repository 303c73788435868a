#!/bin/bash
# Installs what a fresh machine lacks, builds and starts the site (scripts/start.sh) and runs the tests.
set -e
cd "$(dirname "$0")/.."
PACKAGES="mono-fastcgi-server4 nginx-light postgresql chromium chromium-driver curl"
dpkg -s $PACKAGES > /dev/null 2>&1 ||
    { apt-get update && DEBIAN_FRONTEND=noninteractive apt-get install -y $PACKAGES; }
bash scripts/start.sh
dotnet test tests/PageTests
