#!/bin/bash
# Ends what start.sh started: nginx, fastcgi-mono-server4 and the service stand-in.
ROOT=$(cd "$(dirname "$0")" && pwd)
RUN=$ROOT/run
[ -f "$RUN/nginx/nginx.pid" ] && kill "$(cat "$RUN/nginx/nginx.pid")" 2>/dev/null
pkill -f "fastcgi-mono-server4.exe /applications=/:$ROOT/Web " 2>/dev/null
pkill -f "$RUN/service/VisendoMCS.exe" 2>/dev/null
[ -f "$RUN/dovecot/master.pid" ] && kill "$(cat "$RUN/dovecot/master.pid")" 2>/dev/null
true
