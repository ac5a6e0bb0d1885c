# Sourced by scripts/start and scripts/test: installs what the program and its tests need and starts,
# on this machine only, PostgreSQL with the caisse schema, the FTP server that receives the exports
# and the HTTP server that stands in for the maker's info server.
set -e
ROOT=$(cd "$(dirname "${BASH_SOURCE[0]}")/.." && pwd)
RUN=${RUN_DIR:-/tmp/srvPriviRioValrinix}
PKGS="mono-runtime mono-devel libmono-system-windows-forms4.0-cil libmono-system-data4.0-cil
      libmono-system-io-compression-filesystem4.0-cil xvfb xauth python3-pyftpdlib postgresql"
if ! dpkg -s $PKGS >/dev/null 2>&1; then
    apt-get update -q && DEBIAN_FRONTEND=noninteractive apt-get install -y -q $PKGS
fi

export MONO_IOMAP=all
export PGHOST=/var/run/postgresql CAISSE_DB=${CAISSE_DB:-caisses}
export FTP_PORT=2121 FTP_USER=shop FTP_PASS=secret FTP_ROOT=$RUN/ftp
export WWW_ROOT=$RUN/www SYVOZA_INFO_URL=http://127.0.0.1:8765
mkdir -p "$FTP_ROOT/export" "$WWW_ROOT/transfer/ExtMod"

listening() { (exec 3<>/dev/tcp/127.0.0.1/$1) 2>/dev/null; }

service postgresql start >/dev/null
until pg_isready -q; do sleep 0.5; done
su postgres -c "psql -tAc \"SELECT 1 FROM pg_roles WHERE rolname='$(whoami)'\"" | grep -q 1 ||
    su postgres -c "createuser -s $(whoami)"
psql -d postgres -tAc "SELECT 1 FROM pg_database WHERE datname='$CAISSE_DB'" | grep -q 1 || createdb "$CAISSE_DB"
PGOPTIONS="-c client_min_messages=warning" psql -q -d "$CAISSE_DB" -f "$ROOT/src/schema.sql"

listening $FTP_PORT || nohup /usr/bin/python3 -m pyftpdlib -i 127.0.0.1 -p $FTP_PORT \
    -u $FTP_USER -P $FTP_PASS -d "$FTP_ROOT" -w >"$RUN/ftp.log" 2>&1 &
listening 8765 || nohup /usr/bin/python3 -m http.server 8765 --bind 127.0.0.1 \
    -d "$WWW_ROOT" >"$RUN/http.log" 2>&1 &
until listening $FTP_PORT && listening 8765; do sleep 0.5; done
