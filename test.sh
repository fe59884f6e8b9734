#!/bin/sh
# Builds, starts the host in the background, runs the test projects against it and 002's own test,
# then stops the host. The XML user stores that the tests write are put back as they were.
cd "$(dirname "$0")"
mkdir -p .run
for part in 005_vbUserInfoSnippet 008_vbUserPrefsSnippet; do cp $part/src/UserInfo.xml .run/$part.UserInfo.xml; done
./start.sh > .run/host.log 2>&1 &
host=$!
trap 'kill $host 2>/dev/null; wait $host; for part in 005_vbUserInfoSnippet 008_vbUserPrefsSnippet; do cp .run/$part.UserInfo.xml $part/src/UserInfo.xml; done' EXIT
tries=0
until curl -sf -o /dev/null http://127.0.0.1:8001/UserInfo.aspx; do
    tries=$((tries + 1))
    if ! kill -0 $host 2>/dev/null || [ $tries -gt 600 ]; then cat .run/host.log; exit 1; fi
    sleep 1
done
dotnet test Snippets.slnx --no-build || exit 1
mono 002_csTestFlash/src/bin/csTestFlash.exe | tee .run/flash.log
grep -q '^Success: FlashCardClass passed unit tests.$' .run/flash.log
