#!/usr/bin/env bash
# The X6 Experts site on Mono behind nginx.
#   bash site.sh start   installs what is missing, builds, creates the database when absent and
#                        serves src/ at http://127.0.0.1:8080/ until stopped (Ctrl+C), beside the
#                        mail server stand-in on port 587 (messages in .run/mail/).
#   bash site.sh test    the same on ports 8181/9181 (mail 2587) with a fresh copy of the site and
#                        database, runs the tests in tests/ against it and stops what it started.
set -euo pipefail
here=$(cd "$(dirname "$0")" && pwd)

install() {
  local need=()
  command -v fastcgi-mono-server4 >/dev/null || need+=(mono-runtime mono-devel mono-fastcgi-server4 libgdiplus)
  [ -f /usr/lib/mono/4.5/Mono.Data.Sqlite.dll ] || need+=(libmono-sqlite4.0-cil)
  command -v nginx >/dev/null || need+=(nginx)
  command -v sqlite3 >/dev/null || need+=(sqlite3)
  command -v openssl >/dev/null || need+=(openssl)
  if [ ${#need[@]} -gt 0 ]; then
    apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq "${need[@]}" >/dev/null
  fi
}

build() {
  dotnet build "$here/src/Web20IXVIVANX6ExpertsWebApplicat.vbproj" -nologo -v q
  dotnet build "$here/stubs/SmtpServer/SmtpServer.vbproj" -nologo -v q
}

# mail PORT RUN_DIR: the SMTP stand-in for smtp.live.com, which a hosts entry points at this
# machine. Its own certificate is trusted by Mono for this run only (in XDG_CONFIG_HOME of the site);
# Mono's SmtpClient speaks TLS 1.0 only, which the stand-in's OpenSSL is set to allow.
mail() {
  local port=$1 run=$2
  mkdir -p "$run/config/.mono/new-certs/Trust"
  openssl req -x509 -newkey rsa:2048 -nodes -days 30 -subj /CN=smtp.live.com \
    -addext subjectAltName=DNS:smtp.live.com -keyout "$run/smtp.key" -out "$run/smtp.crt" 2>/dev/null
  openssl pkcs12 -export -passout pass: -inkey "$run/smtp.key" -in "$run/smtp.crt" -out "$run/smtp.pfx"
  cp "$run/smtp.crt" "$run/config/.mono/new-certs/Trust/$(openssl x509 -in "$run/smtp.crt" -noout -subject_hash).0"
  printf '%s\n' 'openssl_conf = conf' '[conf]' 'ssl_conf = ssl' '[ssl]' 'system_default = tls' '[tls]' \
    'MinProtocol = TLSv1' 'CipherString = DEFAULT@SECLEVEL=0' >"$run/openssl.cnf"
  grep -q ' smtp.live.com' /etc/hosts || echo "127.0.0.1 smtp.live.com" >> /etc/hosts
  OPENSSL_CONF="$run/openssl.cnf" dotnet "$here/stubs/SmtpServer/bin/Debug/net10.0/SmtpServer.dll" \
    "$run/mail" "$port" "$run/smtp.pfx" >"$run/smtp.log" 2>&1 &
  echo $! >"$run/smtp.pid"
}

serve() {
  local site=$1 port=$2 fport=$3 run=$4
  mkdir -p "$run"
  [ -f "$site/App_Data/X6Experts.db" ] || sqlite3 "$site/App_Data/X6Experts.db" < "$site/App_Data/schema.sql" >/dev/null
  PATH="$here/stubs/vbnc:$PATH" XDG_CONFIG_HOME="$run/config" fastcgi-mono-server4 --applications=/:"$site" \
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
  for f in "$run/nginx.pid.bg" "$run/mono.pid" "$run/smtp.pid"; do
    [ -f "$f" ] && kill "$(cat "$f")" 2>/dev/null || true
  done
}

case "${1:-}" in
  start)
    install; build
    run="$here/.run"
    trap 'stop "$run"' EXIT INT TERM
    mail 587 "$run"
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
    sed -i 's/port="587"/port="2587"/' "$work/site/Web.config"
    mail 2587 "$work/run"
    serve "$work/site" 8181 9181 "$work/run"
    SITE_URL=http://127.0.0.1:8181/ MAIL_DIR="$work/run/mail" dotnet test "$here/tests/X6Experts.Tests/X6Experts.Tests.vbproj" -nologo
    ;;
  *) echo "usage: bash site.sh start|test" >&2; exit 2 ;;
esac
