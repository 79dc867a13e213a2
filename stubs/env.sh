# The stand-ins' environment (see README): the command shell, the FTP account tools and the FTP
# server. Sourced by start.sh and tests/run.
stubs=$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)
export ComSpec="$stubs/cmd" PATH="$stubs:$PATH" PGPASSFILE="$HOME/.config/postgresql/pgpass.conf"
umask 077
port=${UIC_FTP_PORT:-21}
if ! (exec 3<>"/dev/tcp/127.0.0.1/$port") 2>/dev/null; then
    nohup "$stubs/ftpserver.py" >"${TMPDIR:-/tmp}/uicrawler-ftpserver.log" 2>&1 &
    ftp_pid=$!
fi
