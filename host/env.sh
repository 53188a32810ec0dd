# Shared set-up of the build-and-test and start commands (sourced by test.sh and start.sh).
# RUN holds what the run makes: the domain controller, the web host's files and logs.
ROOT=$(cd "$(dirname "${BASH_SOURCE[0]}")/.." && pwd)
export RUN=${RUN:-/tmp/portal-run}
export MONO_IOMAP=all

install_missing() {
    local need=""
    for p in mono-complete mono-fastcgi-server4 nginx-light sqlite3 samba samba-ad-dc samba-dsdb-modules \
             samba-vfs-modules samba-ad-provision ldap-utils chromium chromium-driver; do
        dpkg -s "$p" >/dev/null 2>&1 || need="$need $p"
    done
    if [ -n "$need" ]; then
        apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $need >/dev/null
    fi
}

build() {
    dotnet build "$ROOT/App.slnx" -nologo -v:q "$@"
}

# (Re)creates the portal's database and the controllers' event logs from the samples, with the domain's SIDs.
load_data() {
    local sids="$RUN/dc/sids.txt" sed_args=() name sid
    while read -r name sid; do sed_args+=(-e "s/{{SID:$name}}/$sid/g"); done < "$sids"
    rm -f "$ROOT/src/App_Data/portal.db"
    sqlite3 "$ROOT/src/App_Data/portal.db" < "$ROOT/src/App_Data/schema.sql"
    sed "${sed_args[@]}" "$ROOT/src/App_Data/sample.sql" | sqlite3 "$ROOT/src/App_Data/portal.db"
    rm -rf "$ROOT/src/App_Data/eventlogs"
    bash "$ROOT/stubs/EventLog/render-logs.sh" "$ROOT/stubs/EventLog/sample" "$ROOT/src/App_Data/eventlogs" "$sids"
}

web_start() {
    mkdir -p "$RUN/web"
    sed -e "s|__ROOT__|$ROOT/src|g" -e "s|__RUN__|$RUN/web|g" "$ROOT/host/nginx.conf" > "$RUN/web/nginx.conf"
    (cd "$ROOT/src" || exit 1; fastcgi-mono-server4 /applications=/:"$ROOT/src" /socket=tcp:127.0.0.1:9000 \
        > "$RUN/web/fastcgi.log" 2>&1 & echo $! > "$RUN/web/fastcgi.pid")
    nginx -c "$RUN/web/nginx.conf"
    for i in $(seq 1 60); do
        curl -sf -o /dev/null "http://127.0.0.1:8089/error/recordnotfound.aspx" && return 0
        sleep 1
    done
    echo "web host did not answer" >&2; return 1
}

up() {
    install_missing
    build || return 1
    bash "$ROOT/stubs/samba-dc.sh" start "$RUN/dc" || return 1
    load_data
    web_start
}

down() {
    [ -f "$RUN/web/nginx.pid" ] && kill "$(cat "$RUN/web/nginx.pid")" 2>/dev/null
    [ -f "$RUN/web/fastcgi.pid" ] && kill "$(cat "$RUN/web/fastcgi.pid")" 2>/dev/null
    bash "$ROOT/stubs/samba-dc.sh" stop "$RUN/dc"
}
