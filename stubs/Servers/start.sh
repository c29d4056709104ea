#!/bin/sh
# Starts the stand-in servers for the suite's web services and FTP sites (which cannot be had
# here) in the background: builds them if needed, maps the FTP host names the code holds to
# 127.0.0.1 in /etc/hosts, and waits until they are ready.
# Usage: start.sh [dataFolder=/tmp/suite-servers] [httpPort=8765] [ftpPort=21]
set -e
DIR=$(cd "$(dirname "$0")" && pwd)
DATA=${1:-/tmp/suite-servers}; HTTP=${2:-8765}; FTP=${3:-21}
EXE="$DIR/bin/Debug/net48/Servers.exe"
mkdir -p "$DATA"
for h in ftp.updates.example ftp.logsupport.example ftp2.download-host.example ftp2.vendor.example; do
  grep -q "[[:space:]]$h\$" /etc/hosts || echo "127.0.0.1 $h" >> /etc/hosts
done
if [ -f "$DATA/servers.pid" ] && kill -0 "$(cat "$DATA/servers.pid")" 2>/dev/null; then
  echo "already running (pid $(cat "$DATA/servers.pid"))"; exit 0
fi
[ -f "$EXE" ] || dotnet build "$DIR/Servers.vbproj" -nologo -v q >/dev/null
nohup mono "$EXE" "$DATA" "$HTTP" "$FTP" > "$DATA/servers.log" 2>&1 &
echo $! > "$DATA/servers.pid"
for i in $(seq 1 100); do
  if grep -q "Servers ready" "$DATA/servers.log"; then cat "$DATA/servers.log"; exit 0; fi
  kill -0 "$(cat "$DATA/servers.pid")" 2>/dev/null || break
  sleep 0.2
done
cat "$DATA/servers.log" >&2; exit 1
