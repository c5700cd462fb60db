#!/usr/bin/env bash
# Installs what is missing, starts MariaDB, loads src/schema.sql and builds.
# `bash run.sh` then starts the program; `bash run.sh test` runs the tests.
set -euo pipefail
cd "$(dirname "$0")"
need=""
for p in mono-complete xvfb xauth mariadb-server; do
    dpkg -s "$p" >/dev/null 2>&1 || need="$need $p"
done
if [ -n "$need" ]; then
    apt-get update
    DEBIAN_FRONTEND=noninteractive apt-get install -y $need
fi
mariadb-admin ping >/dev/null 2>&1 || service mariadb start
mariadb < src/schema.sql
export MONO_IOMAP=all
if [ "${1:-}" = test ]; then
    dotnet build tests
    xvfb-run -a mono "${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe" \
        tests/bin/Debug/net48/PMPOSHANMISPRO.Tests.dll -parallel none -noappdomain
else
    dotnet build src
    if [ -n "${DISPLAY:-}" ]; then
        mono src/bin/Debug/net48/PMPOSHANMISPRO.exe
    else
        xvfb-run -a mono src/bin/Debug/net48/PMPOSHANMISPRO.exe
    fi
fi
