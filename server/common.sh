# 共通設定: server/start, server/stop, server/test から読み込む (bash)。
# 変更できる値は環境変数で渡す: PORT (nginx, 既定 8080), FCGI_PORT (既定 9000)。
# PostgreSQL は odbc.ini のとおり 127.0.0.1:5432 (PGPORT で変えるときは odbc.ini の Port も合わせる)。
ROOT=$(cd "$(dirname "${BASH_SOURCE[0]}")/.." && pwd)
VAR=$ROOT/var
PORT=${PORT:-8080}
FCGI_PORT=${FCGI_PORT:-9000}
PGPORT=${PGPORT:-5432}
PGBIN=${PGBIN:-$(ls -d /usr/lib/postgresql/*/bin 2>/dev/null | sort -V | tail -1)}
PGDATA=$VAR/pgdata
PGRUN=$VAR/pgrun
LOG=$VAR/log
export PGHOST=127.0.0.1 PGPORT

# PostgreSQL は root では動かないので、root のときは postgres ユーザーで動かす
pg_as() {
    if [ "$(id -u)" = 0 ]; then (cd / && runuser -u postgres -- "$@"); else "$@"; fi
}

pg_start() {
    mkdir -p "$VAR" "$LOG"
    local pglog=$LOG/postgresql.log
    if [ "$(id -u)" = 0 ]; then
        # postgres ユーザーが var/ まで辿れない場所（/root の下など）なら、クラスタは /var/tmp に置く
        if ! runuser -u postgres -- test -x "$VAR"; then
            PGDATA=/var/tmp/kokuho-pg-$(printf '%s' "$ROOT" | cksum | cut -d' ' -f1)/pgdata
            PGRUN=$(dirname "$PGDATA")/pgrun
            pglog=$(dirname "$PGDATA")/postgresql.log
        fi
        mkdir -p "$PGDATA" "$PGRUN"
        chown postgres: "$PGDATA" "$PGRUN"
        chmod 700 "$PGDATA"
        touch "$pglog"; chown postgres: "$pglog"
    else
        mkdir -p "$PGDATA" "$PGRUN"
    fi
    if [ ! -f "$PGDATA/PG_VERSION" ]; then
        pg_as "$PGBIN/initdb" -D "$PGDATA" -U postgres -A trust -E UTF8 --no-locale >"$LOG/initdb.log"
        cat >>"$PGDATA/postgresql.conf" <<CONF
listen_addresses = '127.0.0.1'
port = $PGPORT
unix_socket_directories = '$PGRUN'
fsync = off
CONF
    fi
    if ! pg_as "$PGBIN/pg_ctl" -D "$PGDATA" status >/dev/null 2>&1; then
        pg_as "$PGBIN/pg_ctl" -D "$PGDATA" -l "$pglog" -w -t 60 start >/dev/null ||
            { echo "PostgreSQL が起動しません: $pglog を見てください（ポート $PGPORT を別のサーバーが使っていないか）" >&2; return 1; }
    fi
}

pg_stop() {
    local d
    for d in "$PGDATA" /var/tmp/kokuho-pg-$(printf '%s' "$ROOT" | cksum | cut -d' ' -f1)/pgdata; do
        [ -f "$d/postmaster.pid" ] && pg_as "$PGBIN/pg_ctl" -D "$d" -m fast -w stop >/dev/null
    done
    return 0
}


# ロール・データベース kokuho を作り直し、db/ のスキーマとマスタ行を順に読み込む
db_load() {
    local psql="psql -X -q -v ON_ERROR_STOP=1 -U postgres"
    $psql -d postgres <<SQL
DROP DATABASE IF EXISTS kokuho WITH (FORCE);
DO \$\$ BEGIN
  IF NOT EXISTS (SELECT FROM pg_roles WHERE rolname = 'kokuho') THEN CREATE ROLE kokuho LOGIN SUPERUSER; END IF;
END \$\$;
CREATE DATABASE kokuho OWNER kokuho ENCODING 'UTF8' TEMPLATE template0;
SQL
    local f
    for f in 000_common.sql 001_NORRABEX.sql 002_ZALVANEX.sql 003_TALBETRA.sql data.sql; do
        if [ -f "$ROOT/db/$f" ]; then
            PGOPTIONS='--client-min-messages=warning' psql -X -q -v ON_ERROR_STOP=1 -U kokuho -d kokuho -f "$ROOT/db/$f" >/dev/null
        fi
    done
}

# すべてのプロジェクトをビルドする (KLKYO, 3 つの部分)
build_all() {
    local p
    for p in "$ROOT/KLKYO/KLKYO.vbproj" "$ROOT"/0*/src/*.vbproj; do
        dotnet build "$p" -nologo -v q -clp:ErrorsOnly || return 1
    done
}

# var/ の作業フォルダと、web.config が読み込む appSettings (絶対パス) を用意する
var_prepare() {
    mkdir -p "$VAR/work" "$VAR/up" "$VAR/comp" "$VAR/pdf" "$LOG" "$VAR/run" "$VAR/nginx" "$VAR/www"
    cat >"$VAR/appSettings.config" <<XML
<?xml version="1.0" encoding="utf-8"?>
<!-- server/start が書く。web.config の appSettings を上書きする (var/ の絶対パス) -->
<appSettings>
  <add key="WorkPath" value="$VAR/work" />
  <add key="UpPath" value="$VAR/up" />
  <add key="CompPath" value="$VAR/comp" />
  <add key="PdfPath" value="$VAR/pdf" />
  <add key="PdfUrl" value="/pdfout" />
</appSettings>
XML
    # nginx の文書ルート: 各アプリのフォルダへのリンク
    ln -sfn "$ROOT/KLKYO" "$VAR/www/KLKYO"
    ln -sfn "$ROOT/KLKYO" "$VAR/www/VELDANIA"
    ln -sfn "$ROOT/001_NORRABEX/src" "$VAR/www/NORRABEX"
    ln -sfn "$ROOT/002_ZALVANEX/src" "$VAR/www/ZALVANEX"
    ln -sfn "$ROOT/003_TALBETRA/src" "$VAR/www/TALBETRA"
}

web_start() {
    local apps="/KLKYO:$ROOT/KLKYO,/VELDANIA:$ROOT/KLKYO,/NORRABEX:$ROOT/001_NORRABEX/src,/ZALVANEX:$ROOT/002_ZALVANEX/src,/TALBETRA:$ROOT/003_TALBETRA/src"
    (cd "$ROOT" && exec env MONO_IOMAP=all ODBCINI="$ROOT/odbc.ini" LANG=C.UTF-8 \
        nohup fastcgi-mono-server4 --applications="$apps" --socket=tcp:127.0.0.1:$FCGI_PORT \
        --logfile="$LOG/fastcgi.log" --loglevels=Standard >"$LOG/fastcgi.out" 2>&1 </dev/null) &
    echo $! >"$VAR/run/fastcgi.pid"
    local user=""
    [ "$(id -u)" = 0 ] && user="user root;"
    sed -e "s|@VAR@|$VAR|g" -e "s|@ROOT@|$ROOT|g" -e "s|@PORT@|$PORT|g" -e "s|@FCGI_PORT@|$FCGI_PORT|g" \
        -e "s|@USER@|$user|g" "$ROOT/server/nginx.conf.in" >"$VAR/nginx/nginx.conf"
    nginx -p "$VAR/nginx" -c "$VAR/nginx/nginx.conf" -e "$LOG/nginx-error.log"
}

web_stop() {
    if [ -f "$VAR/nginx/nginx.pid" ]; then
        local npid; npid=$(cat "$VAR/nginx/nginx.pid")
        nginx -p "$VAR/nginx" -c "$VAR/nginx/nginx.conf" -e "$LOG/nginx-error.log" -s stop 2>/dev/null || true
        for _ in $(seq 1 50); do kill -0 "$npid" 2>/dev/null || break; sleep 0.2; done
        rm -f "$VAR/nginx/nginx.pid"
    fi
    if [ -f "$VAR/run/fastcgi.pid" ]; then
        local pid; pid=$(cat "$VAR/run/fastcgi.pid")
        kill "$pid" 2>/dev/null || true
        for _ in $(seq 1 50); do kill -0 "$pid" 2>/dev/null || break; sleep 0.2; done
        kill -9 "$pid" 2>/dev/null || true
        rm -f "$VAR/run/fastcgi.pid"
    fi
}

# サーバーが応答するまで待つ (初回はページのコンパイルで時間がかかる)。各アプリも一度開いておく
# (アプリの最初の要求でアプリケーションの作成が失敗し 502 になることがあるので、応答するまで開き直す)
web_wait() {
    local i url
    for url in KLKYO/login.aspx NORRABEX/B2MENU11.aspx ZALVANEX/GMENU11.aspx TALBETRA/JMENU1.aspx; do
        for i in $(seq 1 121); do
            [ "$i" = 121 ] && { echo "サーバーが応答しません: $LOG を見てください" >&2; return 1; }
            if curl -s -o /dev/null -w '%{http_code}' "http://127.0.0.1:$PORT/$url" | grep -Eq '^(200|302)$'; then break; fi
            sleep 1
        done
    done
}
