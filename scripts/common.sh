# Shared by start.sh and test.sh (sourced): installs from Debian's packages what this machine
# lacks, builds the program with its stand-ins, and brings up MariaDB, CUPS and a display.
ROOT=$(cd "$(dirname "${BASH_SOURCE[0]}")/.." && pwd)
OUT=$ROOT/src/bin/Debug
DATA=$ROOT/data
SOCK=$DATA/mysqld.sock
export FONTCONFIG_FILE=$ROOT/scripts/fonts.conf
SUDO=; [ "$(id -u)" = 0 ] || SUDO=sudo

PACKAGES="mono-runtime libmono-system-windows-forms4.0-cil libmono-system-data4.0-cil
  libmono-system-drawing4.0-cil libmono-system-management4.0-cil
  libmono-system-configuration-install4.0-cil libmono-system-transactions4.0-cil
  mariadb-server xvfb openbox xdotool imagemagick fonts-unifont gcc libc6-dev libxtst-dev
  cups printer-driver-cups-pdf"

install_missing() {
    local missing=
    for p in $PACKAGES; do dpkg -s "$p" >/dev/null 2>&1 || missing="$missing $p"; done
    if [ -n "$missing" ]; then
        $SUDO apt-get update -q
        $SUDO env DEBIAN_FRONTEND=noninteractive apt-get install -y -q --no-install-recommends $missing
    fi
}

# Builds $1 (a .vbproj), then the C stand-ins for the Windows DLLs into each output folder given.
build() {
    dotnet build "$1" -v q -nologo
    shift
    for out in "$@"; do
        for n in kernel32 winmm tsclib; do gcc -shared -fPIC -O2 -o "$out/lib$n.so" "$ROOT/stubs/$n.c"; done
        gcc -shared -fPIC -O2 -o "$out/libuser32.so" "$ROOT/stubs/user32.c" -lX11 -lXtst
    done
}

sql() { mariadb --no-defaults --socket="$SOCK" -uroot "$@"; }

# MariaDB in the project's data folder on 127.0.0.1:3306; database ($1, else pos), user and tables
# on first start.
start_db() {
    mkdir -p "$DATA"
    if ! mariadb-admin --no-defaults --socket="$SOCK" -uroot ping >/dev/null 2>&1; then
        # A MariaDB that Debian's package started holds the port: stop it.
        (echo >/dev/tcp/127.0.0.1/3306) 2>/dev/null && $SUDO service mariadb stop >/dev/null 2>&1
        [ -d "$DATA/db/mysql" ] || mariadb-install-db --no-defaults --datadir="$DATA/db" --user="$(id -un)" \
            --auth-root-authentication-method=normal >/dev/null
        mariadbd --no-defaults --datadir="$DATA/db" --socket="$SOCK" --pid-file="$DATA/mariadbd.pid" \
            --log-error="$DATA/mariadbd.log" --bind-address=127.0.0.1 --port=3306 --user="$(id -un)" \
            --lower-case-table-names=1 --sql-mode='' --character-set-server=utf8mb4 2>>"$DATA/mariadbd.log" &
        for _ in $(seq 60); do mariadb-admin --no-defaults --socket="$SOCK" -uroot ping >/dev/null 2>&1 && break; sleep 1; done
    fi
    local db=${1:-pos}
    sql -e "CREATE DATABASE IF NOT EXISTS $db CHARACTER SET utf8mb4;
        CREATE USER IF NOT EXISTS 'pos'@'localhost' IDENTIFIED BY 'pos';
        CREATE USER IF NOT EXISTS 'pos'@'127.0.0.1' IDENTIFIED BY 'pos';
        GRANT ALL ON $db.* TO 'pos'@'localhost'; GRANT ALL ON $db.* TO 'pos'@'127.0.0.1';"
    [ -n "$(sql -N -e "SHOW TABLES FROM $db LIKE 'pos_user'")" ] || sql "$db" < "$ROOT/src/seltavel.sql"
}

# Xvfb with openbox (Mono can't maximize a window without one) where no display answers; a socket
# or lock that a gone Xvfb left behind is removed first.
start_display() {
    xdotool getdisplaygeometry >/dev/null 2>&1 && return
    export DISPLAY=:99
    xdotool getdisplaygeometry >/dev/null 2>&1 && return
    $SUDO rm -f /tmp/.X11-unix/X99 /tmp/.X99-lock
    Xvfb :99 -screen 0 1280x1024x24 -nolisten tcp >/dev/null 2>&1 &
    for _ in $(seq 30); do xdotool getdisplaygeometry >/dev/null 2>&1 && break; sleep 0.5; done
    openbox >/dev/null 2>&1 &
    sleep 1
}

# CUPS with two PDF queues, INVOICE for receipts and LABEL for labels; cups-pdf writes into ~/PDF.
# INVOICE is the default printer, which the print dialogs start with.
start_printers() {
    lpstat -r 2>/dev/null | grep -q "is running" || $SUDO cupsd
    for _ in $(seq 20); do lpstat -r 2>/dev/null | grep -q "is running" && break; sleep 0.5; done
    for q in INVOICE LABEL; do
        lpstat -p "$q" >/dev/null 2>&1 || $SUDO lpadmin -p "$q" -E -v cups-pdf:/ -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd 2>/dev/null
    done
    lpstat -d 2>/dev/null | grep -q "system default" || $SUDO lpadmin -d INVOICE
}
