#!/bin/bash
# Starts the web admin on http://127.0.0.1:$SITE_PORT/ : builds, lays out run/ (service folder,
# Mono registry), starts the service stand-in, fastcgi-mono-server4 and nginx. ./stop.sh ends them.
set -e
ROOT=$(cd "$(dirname "$0")" && pwd)
RUN=$ROOT/run
SITE_PORT=${SITE_PORT:-8480}
FCGI_PORT=${FCGI_PORT:-8481}
PROXY_PORT=${PROXY_PORT:-8483}
SERVICE_PORT=${SERVICE_PORT:-8482}
POP3_PORT=${POP3_PORT:-8110} IMAP_PORT=${IMAP_PORT:-8143} POP3S_PORT=${POP3S_PORT:-8995}
IMAPS_PORT=${IMAPS_PORT:-8993} SMTP_PORT=${SMTP_PORT:-8587}
cd "$ROOT"
"$ROOT/stop.sh" >/dev/null 2>&1 || true

dotnet build build/Admin.vbproj -nologo -v q
dotnet build stubs/VisendoMCS/VisendoMCS.csproj -nologo -v q
dotnet build stubs/Plugin/Plugin.csproj -nologo -v q

# A library that holds only a file version (stubs/UpdateLibrary/Version.cs): lib <file> <version>.
lib() { sed "s/1\.0\.0\.0/$2/" stubs/UpdateLibrary/Version.cs > "$RUN/Version.cs" && mcs -t:library -out:"$1" "$RUN/Version.cs"; }

# The service folder starts from the seed files; what the pages save stays until run/ is removed.
SVC=$RUN/service
if [ ! -d "$SVC" ]; then
  mkdir -p "$SVC/Clients"
  cp -r stubs/VisendoMCS/seed/. "$SVC/"
  # The service's other libraries whose versions the Info page shows; the client library is older
  # than the one the update server offers.
  lib "$SVC/VisendoAbout.dll" 1.0.0.0 && lib "$SVC/VisendoAntiSpamAdmin.dll" 1.0.0.0 && lib "$SVC/Clients/VisendoASDOX.dll" 0.9.0.0
  sed -i "s/port=\"8482\"/port=\"$SERVICE_PORT\"/" "$SVC/VisendoMCSComputers.XML"
  # The seed's mail server ports follow the ports in use; log and mail archives go to the service
  # folder's Archive.
  sed -i -e "s#>8587<#>$SMTP_PORT<#" -e "s#<port>8110</port>#<port>$POP3_PORT</port>#" \
    -e "s#<port>8143</port>#<port>$IMAP_PORT</port>#" -e "s#<ArchiveFolder>Archive<#<ArchiveFolder>$SVC/Archive<#" \
    "$SVC/VisendoMCS.xml"
  # The statistics' first seed day becomes today, so every interval of the statistics page has data.
  sed -i "s/2025-03-03/$(date +%F)/" "$SVC/Reports/VisendoAntispamStatistic.xml"
  # The seeded logs and mails are old.
  # The training list names its mails by full path.
  sed -i "s#filename=\"Training/#filename=\"$SVC/Training/#" "$SVC/Training/VisendoMCSTraining.xml"
  find "$SVC" -name "*.log" -o -name "*.eml" | xargs touch -d 2024-01-10
fi
# Today's logs of the service (Logs\VisendoMCS<Admin|Receive|Send>_yyyy-MM-dd.log).
for f in stubs/VisendoMCS/logs/*.log; do cp -n "$f" "$SVC/Logs/$(basename "$f" .log)_$(date +%F).log"; done
cp stubs/VisendoMCS/bin/VisendoMCS.exe "$SVC/"
# A plugin DLL for the plugin list: built from stubs/Plugin, as binaries are not kept in the seed.
mkdir -p "$SVC/Plugins" && cp stubs/Plugin/bin/Linksfilter.dll "$SVC/Plugins/"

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
(cd "$SVC" && setsid -f mono "$SVC/VisendoMCS.exe" < /dev/null > "$RUN/service.log" 2>&1)

# The mail server: users in stubs/mailusers, mailboxes in run/mail.
mkdir -p "$RUN/dovecot" "$RUN/mail"
# A mailbox starts from the seed mails in stubs/mail/<user> (maildir files) on its first start.
for box in stubs/mail/*; do
  [ -d "$RUN/mail/${box##*/}" ] || { mkdir -p "$RUN/mail/${box##*/}"/{cur,new,tmp}; cp -r "$box/." "$RUN/mail/${box##*/}/"; }
done
chown -R dovecot:dovecot "$RUN/mail"
# Its certificate for localhost is signed by a local CA, made once, that joins the machine's trust
# store (ca-certificates-mono passes it on to Mono's), as a real mail server's issuer would be trusted.
# Its name is new each time, as Mono's store keeps the earlier ones.
D=$RUN/dovecot
if [ ! -f "$D/ca.pem" ]; then
  openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj "/CN=Local mail test CA $(date +%s)" -keyout "$D/ca-key.pem" -out "$D/ca.pem" 2>/dev/null
  openssl req -newkey rsa:2048 -nodes -subj /CN=localhost -keyout "$D/key.pem" 2>/dev/null | openssl x509 -req -days 3650 \
    -CA "$D/ca.pem" -CAkey "$D/ca-key.pem" -extfile <(echo subjectAltName=DNS:localhost,IP:127.0.0.1) -out "$D/cert.pem" 2>/dev/null
  cp "$D/ca.pem" /usr/local/share/ca-certificates/local-mail-test-ca.crt && update-ca-certificates >/dev/null 2>&1
fi
sed -e "s#@ROOT@#$ROOT#g" -e "s#@RUN@#$RUN#g" -e "s#@POP3_PORT@#$POP3_PORT#" -e "s#@IMAP_PORT@#$IMAP_PORT#" \
    -e "s#@POP3S_PORT@#$POP3S_PORT#" -e "s#@IMAPS_PORT@#$IMAPS_PORT#" -e "s#@SMTP_PORT@#$SMTP_PORT#" \
    stubs/dovecot.conf > "$RUN/dovecot.conf"
dovecot -c "$RUN/dovecot.conf" < /dev/null > /dev/null 2>&1

# The update server's files: updates.txt, the service stand-in at a newer file version, a client
# library that the server sends chunked (kept gzipped, see nginx.conf), and a plugin library that
# the server offers only as a zip, its entry named in lowercase as Globals.ExtractFiles looks
# entries up.
rm -rf "$RUN/updates" "$RUN/updates-build"; cp -r stubs/updates "$RUN/updates"; mkdir -p "$RUN/updates-build"
sed 's/AssemblyFileVersion("1.0.0.0")/AssemblyFileVersion("1.0.1.0")/' stubs/VisendoMCS/Program.cs > "$RUN/updates-build/Program.cs"
mcs -out:"$RUN/updates/VisendoMCS.exe" -r:System.Xml.dll "$RUN/updates-build/Program.cs"
lib "$RUN/updates/VisendoASDOX.dll" 1.0.0.0 && gzip "$RUN/updates/VisendoASDOX.dll"
lib "$RUN/updates-build/linksfilter.dll" 1.3.0.0
python3 -m zipfile -c "$RUN/updates/Linksfilter.zip" "$RUN/updates-build/linksfilter.dll"

mkdir -p "$RUN/nginx"
sed -e "s#@ROOT@#$ROOT#g" -e "s#@RUN@#$RUN#g" -e "s#@SITE_PORT@#$SITE_PORT#g" \
    -e "s#@FCGI_PORT@#$FCGI_PORT#g" -e "s#@PROXY_PORT@#$PROXY_PORT#g" stubs/nginx.conf > "$RUN/nginx/nginx.conf"
setsid -f fastcgi-mono-server4 /applications=/:"$ROOT/Web" /socket=tcp:127.0.0.1:$FCGI_PORT \
  < /dev/null > "$RUN/fastcgi.log" 2>&1
nginx -c "$RUN/nginx/nginx.conf" < /dev/null > /dev/null 2>&1

for i in $(seq 1 120); do
  curl -sf --noproxy '*' -o /dev/null "http://127.0.0.1:$SITE_PORT/" && break
  sleep 1
done
echo "Web admin: http://127.0.0.1:$SITE_PORT/"
