#!/usr/bin/env bash
# Starts one of the two programs under Mono: bash start.sh agent | bash start.sh client
# (needs an X display in $DISPLAY and the README build done first).
set -u
top=$(cd "$(dirname "$0")" && pwd)
case "${1:-}" in
    agent) dir=001_WindowsApplication1; exe=UICrawlerAgent.exe ;;
    client) dir=002_WindowsApplication1; exe=UICrawlerClient.exe ;;
    *) echo "usage: bash start.sh agent|client"; exit 2 ;;
esac
pg_ctlcluster 15 main status >/dev/null 2>&1 || pg_ctlcluster 15 main start
. "$top/stubs/env.sh"
cd "$top/$dir/src/bin/Debug/net48" || exit 1
MONO_IOMAP=all exec mono "$exe"
