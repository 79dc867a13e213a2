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
# Stand-ins (stubs/, see README): the command shell, the FTP account tools and the FTP server.
export ComSpec="$top/stubs/cmd" PATH="$top/stubs:$PATH" PGPASSFILE="$HOME/.config/postgresql/pgpass.conf"
umask 077
port=${UIC_FTP_PORT:-21}
if ! (exec 3<>"/dev/tcp/127.0.0.1/$port") 2>/dev/null; then
    nohup "$top/stubs/ftpserver.py" >"${TMPDIR:-/tmp}/uicrawler-ftpserver.log" 2>&1 &
fi
cd "$top/$dir/src/bin/Debug/net48" || exit 1
MONO_IOMAP=all exec mono "$exe"
