#!/usr/bin/env bash
# The X6 Experts site on Mono behind nginx.
#   bash site.sh start   installs what is missing, builds, creates the database when absent and
#                        serves src/ at http://127.0.0.1:8080/ until stopped (Ctrl+C).
#   bash site.sh test    the same on ports 8181/9181 with a fresh copy of the site and database,
#                        runs the tests in tests/ against it and stops what it started.
set -euo pipefail
here=$(cd "$(dirname "$0")" && pwd)

install() {
  local need=()
  command -v fastcgi-mono-server4 >/dev/null || need+=(mono-runtime mono-devel mono-fastcgi-server4 libgdiplus)
  [ -f /usr/lib/mono/4.5/Mono.Data.Sqlite.dll ] || need+=(libmono-sqlite4.0-cil)
  command -v nginx >/dev/null || need+=(nginx)
  command -v sqlite3 >/dev/null || need+=(sqlite3)
  if [ ${#need[@]} -gt 0 ]; then
    apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq "${need[@]}" >/dev/null
  fi
}

build() {
  dotnet build "$here/src/Web20IXVIVANX6ExpertsWebApplicat.vbproj" -nologo -v q
}

# serve SITE_DIR HTTP_PORT FASTCGI_PORT RUN_DIR: starts fastcgi-mono-server4 and nginx in the background.
serve() {
  local site=$1 port=$2 fport=$3 run=$4
  mkdir -p "$run"
  [ -f "$site/App_Data/X6Experts.db" ] || sqlite3 "$site/App_Data/X6Experts.db" < "$site/App_Data/schema.sql" >/dev/null
  PATH="$here/stubs/vbnc:$PATH" fastcgi-mono-server4 --applications=/:"$site" \
    --socket=tcp:127.0.0.1:"$fport" >"$run/mono.log" 2>&1 &
  echo $! >"$run/mono.pid"
  cat >"$run/nginx.conf" <<CONF
daemon off;
$( [ "$(id -u)" = 0 ] && echo "user root;" )
pid $run/nginx.pid;
error_log $run/nginx-error.log;
events {}
http {
  access_log off;
  client_max_body_size 20m;
  client_body_temp_path $run/body;
  fastcgi_temp_path $run/fastcgi;
  proxy_temp_path $run/proxy;
  uwsgi_temp_path $run/uwsgi;
  scgi_temp_path $run/scgi;
  server {
    listen 127.0.0.1:$port;
    root $site;
    index Default.aspx;
    location / {
      include /etc/nginx/fastcgi_params;
      fastcgi_param PATH_INFO "";
      fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
      fastcgi_index Default.aspx;
      fastcgi_pass 127.0.0.1:$fport;
    }
  }
}
CONF
  nginx -c "$run/nginx.conf" -p "$run" 2>>"$run/nginx-error.log" &
  echo $! >"$run/nginx.pid.bg"
  for _ in $(seq 1 60); do
    curl -s -o /dev/null "http://127.0.0.1:$port/Images/placeholder.png" && return 0
    sleep 1
  done
  echo "site did not start; see $run" >&2
  return 1
}

stop() {
  local run=$1
  for f in "$run/nginx.pid.bg" "$run/mono.pid"; do
    [ -f "$f" ] && kill "$(cat "$f")" 2>/dev/null || true
  done
}

case "${1:-}" in
  start)
    install; build
    run="$here/.run"
    trap 'stop "$run"' EXIT INT TERM
    serve "$here/src" 8080 9000 "$run"
    echo "Serving http://127.0.0.1:8080/ (Ctrl+C stops)"
    wait
    ;;
  test)
    install; build
    work=$(mktemp -d)
    trap 'stop "$work/run"; rm -rf "$work"' EXIT
    cp -r "$here/src" "$work/site"
    rm -rf "$work/site/obj" "$work/site/App_Data/"X6Experts.db*
    serve "$work/site" 8181 9181 "$work/run"
    SITE_URL=http://127.0.0.1:8181/ SITE_DIR="$work/site" dotnet test "$here/tests/X6Experts.Tests/X6Experts.Tests.vbproj" -nologo
    ;;
  *) echo "usage: bash site.sh start|test" >&2; exit 2 ;;
esac
