#!/usr/bin/env bash
# Stand-in for the outside world WelroVel talks to: the vendor API (api-1-0.proxyservice.example),
# the proxy-check site (www.proxycheck.example), one local proxy per pool entry (tinyproxy on
# 127.0.0.11-19:3128), WinInet (libwininet.so) and the Windows install date in Mono's registry.
#
# Run as root, from any folder; running it again leaves one of each process and exits 0.
# Builds go to out/ beside this script. Exits non-zero with a message if anything fails to come up.
set -euo pipefail

HERE="$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)"
OUT="$HERE/out"
DATA="$HERE/data"
API_URL="http://api-1-0.proxyservice.example/"
CHECK_URL="http://www.proxycheck.example/"
WAIT_SECONDS=30

die() {
    echo "start.sh: $*" >&2
    exit 1
}

[ "$(id -u)" -eq 0 ] || die "must run as root (it edits /etc/hosts and starts proxies that drop to nobody)"
mkdir -p "$OUT"

# --- Host names: the client has them built in, and the server binds to what they resolve to. ---
# Appended, never rewritten, because /etc/hosts is often a bind mount that sed -i cannot replace.
add_host() {
    grep -qE "^[[:space:]]*$1[[:space:]]+$2([[:space:]]|\$)" /etc/hosts || echo "$1 $2" >>/etc/hosts
}
add_host 127.0.0.2 api-1-0.proxyservice.example
add_host 127.0.0.3 www.proxycheck.example

# --- WinInet stand-in: Mono maps DllImport "wininet.dll" to libwininet.so on LD_LIBRARY_PATH. ---
if [ ! -f "$OUT/libwininet.so" ] || [ "$HERE/wininet.c" -nt "$OUT/libwininet.so" ]; then
    gcc -shared -fPIC -O2 -Wall -o "$OUT/libwininet.so" "$HERE/wininet.c" || die "gcc failed on wininet.c"
fi

# --- The API and check-site server. ---
# The intermediate folder is moved to out/ too, so the build leaves nothing in the source tree.
# No build server or compiler server is left running after the build.
export DOTNET_NOLOGO=1 DOTNET_CLI_TELEMETRY_OPTOUT=1 DOTNET_CLI_USE_MSBUILD_SERVER=0
if ! dotnet build "$HERE/server/ApiServer.vbproj" -o "$OUT/server" -p:BaseIntermediateOutputPath="$OUT/obj/" \
    -nodeReuse:false -p:UseSharedCompilation=false -nologo -v q >"$OUT/build.log" 2>&1; then
    cat "$OUT/build.log" >&2
    die "dotnet build of server/ApiServer.vbproj failed (log: $OUT/build.log)"
fi

# True when the running process with the id in pid file $1 has $2 in its command line.
running() {
    local pid cmdline
    [ -f "$1" ] && pid="$(cat "$1")" && [ -n "$pid" ] && [ -r "/proc/$pid/cmdline" ] &&
        cmdline="$(tr '\0' ' ' <"/proc/$pid/cmdline" 2>/dev/null)" && [[ "$cmdline" == *"$2"* ]]
}

# --- One proxy per pool entry, each seen by the check site under its own address. ---
# pool.txt columns: address;country;sublocation;name;ssl;network;premium;gold;via
group=nogroup
getent group nogroup >/dev/null || group=nobody
mkdir -p "$OUT/tinyproxy"
# tinyproxy drops to nobody before it writes its log and pid files.
chown nobody:"$group" "$OUT/tinyproxy"
proxies=()
while IFS=';' read -r address _ _ _ _ _ _ _ via || [ -n "$address" ]; do
    address="${address//[[:space:]]/}"
    [ -z "$address" ] || [[ "$address" == \#* ]] && continue
    host="${address%:*}"
    port="${address##*:}"
    proxies+=("$address")
    conf="$OUT/tinyproxy/$host.conf"
    {
        echo "User nobody"
        echo "Group $group"
        echo "Listen $host"
        echo "Port $port"
        # Outgoing connections leave from the same address, so the check site sees it as the peer.
        echo "Bind $host"
        echo "PidFile \"$OUT/tinyproxy/$host.pid\""
        echo "LogFile \"$OUT/tinyproxy/$host.log\""
        echo "LogLevel Connect"
        # Only the entry marked via keeps its Via header, which makes it fail the elite test.
        [ "${via//[[:space:]]/}" = "1" ] || echo "DisableViaHeader Yes"
    } >"$conf"
    if ! running "$OUT/tinyproxy/$host.pid" "$host.conf"; then
        # Its stdio goes to the log, so a caller reading this script's output is not held open.
        # It forks before it binds, so a failure shows only in the wait below.
        tinyproxy -c "$conf" </dev/null >>"$OUT/tinyproxy/$host.log" 2>&1 || die "tinyproxy did not start for $address"
    fi
done <"$DATA/pool.txt"
[ "${#proxies[@]}" -gt 0 ] || die "no entries in $DATA/pool.txt"

# --- Start the server unless it already answers. ---
# Replies are captured whole rather than piped to grep -q, whose early exit would fail the
# pipeline under pipefail.
api_answers() {
    [[ "$(curl -s -m 3 --noproxy '*' -d 'cmd=auw' "$API_URL" 2>/dev/null)" == "STATUS: "* ]]
}
check_answers() {
    [[ "$(curl -s -m 3 --noproxy '*' "${CHECK_URL}quickip.cgi" 2>/dev/null)" == "IP: "* ]]
}
if ! { api_answers && check_answers; }; then
    # A server of ours that half answers is replaced; Mono takes a moment to exit on TERM.
    if running "$OUT/server.pid" ApiServer.exe; then
        kill "$(cat "$OUT/server.pid")" 2>/dev/null || true
        for ((i = 0; i < 10; i++)); do
            running "$OUT/server.pid" ApiServer.exe || break
            sleep 1
        done
    fi
    # The shell writes its own id and then becomes mono, so server.pid names the server itself;
    # setsid detaches it from this script's session and terminal.
    (
        cd "$OUT"
        exec setsid bash -c 'echo $$ >"$1" && exec mono "$2" --data "$3"' _ \
            "$OUT/server.pid" "$OUT/server/ApiServer.exe" "$DATA" >>"$OUT/server.log" 2>&1 </dev/null
    ) &
fi

# --- Wait until everything answers. ---
missing=()
for ((i = 0; i < WAIT_SECONDS; i++)); do
    missing=()
    api_answers || missing+=("API $API_URL")
    check_answers || missing+=("check site $CHECK_URL")
    for address in "${proxies[@]}"; do
        # Through the proxy, the check site must see the proxy's own address.
        [ "$(curl -s -m 3 -x "$address" "${CHECK_URL}quickip.cgi" 2>/dev/null)" = "IP: ${address%:*}" ] ||
            missing+=("proxy $address")
    done
    [ "${#missing[@]}" -eq 0 ] && break
    sleep 1
done
if [ "${#missing[@]}" -gt 0 ]; then
    tail -n 20 "$OUT/server.log" >&2 2>/dev/null || true
    die "not answering after ${WAIT_SECONDS}s: ${missing[*]}"
fi

# --- The client cannot start without InstallDate; the server writes it when missing. ---
reg_key='Software\Microsoft\Windows NT\CurrentVersion'
if command -v csharp >/dev/null; then
    install_date="$(csharp -e "Microsoft.Win32.Registry.LocalMachine.OpenSubKey(@\"$reg_key\").GetValue(\"InstallDate\")" 2>/dev/null || true)"
else
    # Without the C# shell, the server's own read-back at its start is the evidence.
    install_date="$(grep -o 'registry InstallDate=[0-9]*' "$OUT/server.log" 2>/dev/null | tail -n 1 | cut -d= -f2 || true)"
fi
[[ "$install_date" =~ ^[0-9]+$ ]] || die "InstallDate missing from Mono's LocalMachine registry key $reg_key"

echo "start.sh: API $API_URL, check site $CHECK_URL, ${#proxies[@]} proxies on :3128, InstallDate=$install_date; wininet: LD_LIBRARY_PATH=$OUT"
