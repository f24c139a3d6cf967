#!/usr/bin/env bash
# Builds the site and the tests, serves a copy of the site with a fresh database from the shipped schema on free
# ports of 127.0.0.1 as start.sh does, runs every test (the business classes, and the page through HTTP) under
# Mono with NUnit, and stops the site whether they pass or not.
set -uo pipefail
here=$(cd "$(dirname "$0")" && pwd)
dotnet build "$here/tests/Tests.vbproj" -nologo -v:q || exit 1

work=$(mktemp -d)
cp -r "$here/src" "$work/site"
rm -f "$work/site/App_Data/"*.db "$work/site/App_Data/"*.log
read -r port fastcgi_port < <(python3 -c '
import socket
sockets = [socket.socket() for _ in range(2)]
for s in sockets: s.bind(("127.0.0.1", 0))
print(*[s.getsockname()[1] for s in sockets])')
SITE="$work/site" PORT=$port FASTCGI_PORT=$fastcgi_port NO_BUILD=1 "$here/start.sh" > "$work/site.log" 2>&1 &
site=$!
trap 'kill -TERM $site 2>/dev/null; wait $site 2>/dev/null; rm -rf "$work"' EXIT
for _ in $(seq 60); do
    curl -sf -o /dev/null "http://127.0.0.1:$port/Login.aspx" && break
    sleep 1
done

SITE_URL="http://127.0.0.1:$port" SITE_DB="$work/site/App_Data/Hospital.db" \
    mono "${NUGET_PACKAGES:-$HOME/.nuget/packages}/nunit.consolerunner/3.16.3/tools/nunit3-console.exe" \
    "$here/tests/bin/Tests.dll" --noresult --work="$work" | tee "$work/tests.out"
status=${PIPESTATUS[0]}
sed -n 's/^ *Test Count: [0-9]*, Passed: \([0-9]*\), Failed: \([0-9]*\),.*/\1 passed, \2 failed/p' "$work/tests.out"
[ "$status" -eq 0 ] || cat "$work/site/App_Data/App.log" 2>/dev/null
exit "$status"
