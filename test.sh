#!/usr/bin/env bash
# Builds everything, starts both sites (serve.sh), runs every test -- the library's and the
# pages' xunit tests under Mono, then the browser tests -- and stops the sites again.
set -u
cd "$(dirname "$0")"
export MONO_IOMAP=all
dotnet build TelerikDock.slnx || exit 1
[ -d node_modules/playwright-core ] || npm ci --no-audit --no-fund || exit 1
./serve.sh || exit 1
trap './serve.sh stop' EXIT
status=0
dotnet test TelerikDock.slnx --no-build || status=1
node --test tests/browser/ || status=1
exit $status
