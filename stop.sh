#!/bin/bash
# Ends what start.sh started: nginx, fastcgi-mono-server4 and the service stand-in.
ROOT=$(cd "$(dirname "$0")" && pwd)
RUN=$ROOT/run
[ -f "$RUN/nginx/nginx.pid" ] && kill "$(cat "$RUN/nginx/nginx.pid")" 2>/dev/null
[ -f "$RUN/fastcgi.pid" ] && kill "$(cat "$RUN/fastcgi.pid")" 2>/dev/null
pkill -f "$RUN/service/VisendoMCS.exe" 2>/dev/null
rm -f "$RUN/fastcgi.pid"
true
