#!/bin/bash
# Starts the web admin on http://127.0.0.1:$SITE_PORT/ : builds, lays out run/ (service folder,
# Mono registry), starts the service stand-in, fastcgi-mono-server4 and nginx. ./stop.sh ends them.
set -e
ROOT=$(cd "$(dirname "$0")" && pwd)
RUN=$ROOT/run
SITE_PORT=${SITE_PORT:-8480}
FCGI_PORT=${FCGI_PORT:-8481}
PROXY_PORT=${PROXY_PORT:-8483}
cd "$ROOT"
"$ROOT/stop.sh" >/dev/null 2>&1 || true

dotnet build build/Admin.vbproj -nologo -v q
dotnet build stubs/VisendoMCS/VisendoMCS.csproj -nologo -v q

# The service folder starts from the seed files; what the pages save stays until run/ is removed.
SVC=$RUN/service
if [ ! -d "$SVC" ]; then
  mkdir -p "$SVC"
  cp -r stubs/VisendoMCS/seed/. "$SVC/"
fi
cp stubs/VisendoMCS/bin/VisendoMCS.exe "$SVC/"

# Mono keeps Registry.LocalMachine as files under MONO_REGISTRY_PATH; getServerpath cuts the
# ImagePath at its last backslash.
KEY=$RUN/registry/LocalMachine/system/currentcontrolset/services/visendomcsservice
mkdir -p "$KEY"
cat > "$KEY/values.xml" <<XML
<values><value name="ImagePath" type="string">$SVC\\VisendoMCS.exe</value><value name="DisplayName" type="string">Lanmetor AntiSpam Service</value></values>
XML

export MONO_IOMAP=all MONO_REGISTRY_PATH=$RUN/registry PATH=$ROOT/stubs:$PATH
export http_proxy=http://127.0.0.1:$PROXY_PORT

# The gateway service stand-in (the service control page stops and starts it the same way).
(cd "$SVC" && setsid nohup mono "$SVC/VisendoMCS.exe" > "$RUN/service.log" 2>&1 &)

mkdir -p "$RUN/nginx"
sed -e "s#@ROOT@#$ROOT#g" -e "s#@RUN@#$RUN#g" -e "s#@SITE_PORT@#$SITE_PORT#g" \
    -e "s#@FCGI_PORT@#$FCGI_PORT#g" -e "s#@PROXY_PORT@#$PROXY_PORT#g" stubs/nginx.conf > "$RUN/nginx/nginx.conf"
setsid nohup fastcgi-mono-server4 /applications=/:"$ROOT/Web" /socket=tcp:127.0.0.1:$FCGI_PORT \
  > "$RUN/fastcgi.log" 2>&1 &
echo $! > "$RUN/fastcgi.pid"
nginx -c "$RUN/nginx/nginx.conf"

for i in $(seq 1 60); do
  curl -s -o /dev/null "http://127.0.0.1:$SITE_PORT/timetracker.css" && break
  sleep 1
done
echo "Web admin: http://127.0.0.1:$SITE_PORT/"
