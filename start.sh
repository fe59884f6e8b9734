#!/bin/sh
# Builds every part, then hosts the web parts until Ctrl-C: nginx (stands in for IIS) passes each
# port's requests to one fastcgi-mono-server4 that runs every application. Pid, logs, temp files and
# the self-signed certificate of the SSL part go to the untracked .run/.
set -e
cd "$(dirname "$0")"
root=$(pwd)
dotnet build Snippets.slnx
mkdir -p .run
# The stand-in for IIS's Windows sign-in goes into 006's bin/, where the host loads it.
mcs -nologo -target:library -r:System.Web -out:006_vbWinAuthSnippet/src/bin/WindowsAuthStub.dll stubs/WindowsAuthentication.cs
[ -f .run/localhost.key ] || openssl req -x509 -newkey rsa:2048 -nodes -days 365 -subj /CN=localhost \
    -keyout .run/localhost.key -out .run/localhost.crt 2>/dev/null

apps=""
for port in 1 3 4 5 6 7 8; do
    apps="$apps*:800$port:/:$(echo "$root"/00${port}_*/src),"
done
MONO_IOMAP=all fastcgi-mono-server4 /applications="$apps*:8100:/:$root/stubs" /socket=tcp:127.0.0.1:9000 \
    /logfile="$root/.run/fastcgi.log" /loglevels=Standard &
mono=$!
nginx -p "$root/" -c nginx.conf -e .run/error.log -g 'daemon off;' &
nginx=$!
trap 'kill $nginx $mono 2>/dev/null' EXIT
trap 'exit 0' INT TERM
echo "Serving http://127.0.0.1:8001 to 8008 (8007 over https) and the stand-ins on 8100; Ctrl-C stops."
wait
