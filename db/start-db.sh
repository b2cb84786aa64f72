#!/bin/bash
# Starts Debian's MariaDB for PririBex as a background process.
#   bash db/start-db.sh ADDRESS DATADIR [PORT=3306]
# The server binds to ADDRESS:PORT, keeps its socket, pid and log under DATADIR,
# and root's password is the one frmLogin's CheckRoot uses.  Safe to run twice.
set -u
ADDRESS="${1:?usage: start-db.sh ADDRESS DATADIR [PORT]}"
DATADIR="${2:?usage: start-db.sh ADDRESS DATADIR [PORT]}"
PORT="${3:-3306}"
ROOTPW='<root-password>'

mkdir -p "$DATADIR"
DATADIR="$(cd "$DATADIR" && pwd)"
SOCK="$DATADIR/mysqld.sock"
PIDF="$DATADIR/mysqld.pid"
LOG="$DATADIR/error.log"
CNF="$DATADIR/my.cnf"

MARIADBD="$(command -v mariadbd || command -v mysqld || echo /usr/sbin/mariadbd)"
[ -x "$MARIADBD" ] || MARIADBD=/usr/sbin/mysqld

RUNUSER="$(id -un)"
if [ "$(id -u)" = 0 ]; then
    if id mysql >/dev/null 2>&1; then RUNUSER=mysql; else RUNUSER=root; fi
    chown -R "$RUNUSER" "$DATADIR"
fi

# Server settings: the program was written for a permissive, case-insensitive server.
cat > "$CNF" <<CNFEOF
[mariadbd]
user = $RUNUSER
datadir = $DATADIR
socket = $SOCK
pid-file = $PIDF
log-error = $LOG
bind-address = $ADDRESS
port = $PORT
skip-name-resolve
skip-log-bin
lower_case_table_names = 1
sql_mode = NO_ENGINE_SUBSTITUTION,NO_AUTO_CREATE_USER
character-set-server = utf8mb4
collation-server = utf8mb4_general_ci
log_bin_trust_function_creators = 1
max_allowed_packet = 64M
event_scheduler = OFF
CNFEOF
[ "$(id -u)" = 0 ] && chown "$RUNUSER" "$CNF"

tcp_ok() { mariadb --no-defaults -h"$ADDRESS" -P"$PORT" -uroot -p"$ROOTPW" -N -e "SELECT 1" >/dev/null 2>&1; }
sock_ok() { mariadb --no-defaults --socket="$SOCK" -uroot "$@" -N -e "SELECT 1" >/dev/null 2>&1; }

running=no
if [ -f "$PIDF" ] && kill -0 "$(cat "$PIDF" 2>/dev/null)" 2>/dev/null; then running=yes; fi

if [ "$running" = no ]; then
    # On a bare machine, installing mariadb-server may have started Debian's own service on
    # 127.0.0.1:3306 (root by unix_socket only). If it holds the address, stop it first.
    if ! tcp_ok && [ -f /run/mysqld/mysqld.pid ] && kill -0 "$(cat /run/mysqld/mysqld.pid)" 2>/dev/null \
       && mariadb --no-defaults -h"$ADDRESS" -P"$PORT" -uroot -e "SELECT 1" 2>&1 | grep -q "Access denied"; then
        echo "Stopping Debian's MariaDB service, which holds $ADDRESS:$PORT ..."
        service mariadb stop >/dev/null 2>&1 || mariadb-admin --socket=/run/mysqld/mysqld.sock shutdown >/dev/null 2>&1 || true
        sleep 2
    fi
    if [ ! -d "$DATADIR/mysql" ]; then
        echo "Initialising $DATADIR ..."
        mariadb-install-db --no-defaults --user="$RUNUSER" --datadir="$DATADIR" \
            --lower-case-table-names=1 --auth-root-authentication-method=normal \
            --skip-test-db >"$DATADIR/install.log" 2>&1 \
            || { echo "mariadb-install-db failed, see $DATADIR/install.log"; exit 1; }
    fi
    echo "Starting MariaDB on $ADDRESS:$PORT ..."
    nohup "$MARIADBD" --defaults-file="$CNF" >>"$LOG" 2>&1 </dev/null &
fi

# Wait until the server answers (socket or TCP).
for i in $(seq 1 60); do
    if tcp_ok || sock_ok || sock_ok -p"$ROOTPW"; then break; fi
    sleep 1
done

# Root: password on root@localhost and root@'%' (all privileges, with grant option).
SQL="ALTER USER 'root'@'localhost' IDENTIFIED VIA mysql_native_password USING PASSWORD('$ROOTPW') OR unix_socket;
CREATE USER IF NOT EXISTS 'root'@'%' IDENTIFIED BY '$ROOTPW';
SET PASSWORD FOR 'root'@'%' = PASSWORD('$ROOTPW');
GRANT ALL PRIVILEGES ON *.* TO 'root'@'%' WITH GRANT OPTION;
FLUSH PRIVILEGES;"
# Other root accounts that mariadb-install-db makes (127.0.0.1, ::1, host name) have no
# password and would take TCP logins before root@'%': drop them.
SQL="$SQL
SET @s = (SELECT CONCAT('DROP USER ', GROUP_CONCAT(CONCAT('''root''@''', host, '''') SEPARATOR ','))
          FROM mysql.user WHERE user='root' AND host NOT IN ('localhost','%'));
SET @s = IFNULL(@s, 'DO 0');
EXECUTE IMMEDIATE @s;"
if sock_ok; then
    mariadb --no-defaults --socket="$SOCK" -uroot -e "$SQL"
elif sock_ok -p"$ROOTPW"; then
    mariadb --no-defaults --socket="$SOCK" -uroot -p"$ROOTPW" -e "$SQL"
elif tcp_ok; then
    mariadb --no-defaults -h"$ADDRESS" -P"$PORT" -uroot -p"$ROOTPW" -e "$SQL"
else
    echo "MariaDB did not answer on $ADDRESS:$PORT; see $LOG"; tail -20 "$LOG" 2>/dev/null; exit 1
fi

if tcp_ok; then
    echo "MariaDB ready on $ADDRESS:$PORT (datadir $DATADIR, pid $(cat "$PIDF" 2>/dev/null))"
else
    echo "MariaDB started but root cannot log in over TCP on $ADDRESS:$PORT; see $LOG"; exit 1
fi
