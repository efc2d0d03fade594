#!/usr/bin/env bash
# Stand-in for the program's web service: starts it in the background (idempotent).
# Makes a self-signed certificate for localhost / 127.0.0.1 in ~/.snap-stubs/ if missing (127.0.0.1
# also as a DNS name: Mono checks an IP address against DNS names only) and adds
# it to the machine's trust (update-ca-certificates also fills Mono's store), builds the service
# if needed, starts it and waits until it answers.
# Usage: start.sh [--Stub:Name=value ...]   (extra settings for the service, e.g. --Stub:Password=x)
# Environment: WS_HTTP_PORT (80), WS_HTTPS_PORT (443), WS_STATE_DIR (~/.snap-stubs)
set -u
here="$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)"
state="${WS_STATE_DIR:-$HOME/.snap-stubs}"
http_port="${WS_HTTP_PORT:-80}"
https_port="${WS_HTTPS_PORT:-443}"
cert="$state/ws-cert.pem"
key="$state/ws-key.pem"
log="$state/webservice.log"
url="https://127.0.0.1:$https_port/SCOUT_eTrack_ws/Dump.asmx"

answers() {
    # Any HTTP status (401 without credentials) means the service is up.
    local code
    code="$(curl -sk -o /dev/null -m 5 -w '%{http_code}' "$url" 2>/dev/null)"
    [ -n "$code" ] && [ "$code" != "000" ]
}

if answers; then
    echo "Web service stand-in already answers at $url"
    exit 0
fi

mkdir -p "$state"
if [ ! -s "$cert" ] || [ ! -s "$key" ]; then
    openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj "/CN=localhost" \
        -addext "subjectAltName=DNS:localhost,IP:127.0.0.1,DNS:127.0.0.1" \
        -addext "basicConstraints=critical,CA:TRUE" \
        -keyout "$key" -out "$cert" >/dev/null 2>&1 || { echo "openssl failed to make $cert" >&2; exit 1; }
fi
trusted=/usr/local/share/ca-certificates/snap-stubs-localhost.crt
if ! cmp -s "$cert" "$trusted"; then
    cp "$cert" "$trusted" && update-ca-certificates >/dev/null 2>&1 \
        || { echo "Could not add $cert to the machine's trust" >&2; exit 1; }
    # The Debian hook's cert-sync drops a replaced certificate of the same subject from Mono's
    # BTLS store without adding the new one; a second pass adds it.
    if command -v cert-sync >/dev/null; then cert-sync /etc/ssl/certs/ca-certificates.crt >/dev/null 2>&1; fi
fi

dll="$here/bin/Release/net10.0/WebService.dll"
newest_src="$(find "$here" -maxdepth 1 \( -name '*.vb' -o -name '*.vbproj' -o -name '*.json' \) -newer "$dll" 2>/dev/null | head -1)"
if [ ! -f "$dll" ] || [ -n "$newest_src" ]; then
    (cd "$here" && dotnet build -c Release >"$state/webservice-build.log" 2>&1) \
        || { echo "Build failed, see $state/webservice-build.log" >&2; exit 1; }
fi

nohup dotnet "$dll" --Stub:HttpPort="$http_port" --Stub:HttpsPort="$https_port" \
    --Stub:CertFile="$cert" --Stub:KeyFile="$key" "$@" >"$log" 2>&1 &
pid=$!
echo "$pid" >"$state/webservice.pid"
for _ in $(seq 1 60); do
    if answers; then
        echo "Web service stand-in started (pid $pid) at $url, log $log"
        exit 0
    fi
    if ! kill -0 "$pid" 2>/dev/null; then
        echo "Web service stand-in exited, see $log:" >&2
        tail -n 20 "$log" >&2
        exit 1
    fi
    sleep 1
done
echo "Web service stand-in does not answer at $url after 60 s, see $log" >&2
exit 1
