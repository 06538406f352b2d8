#!/usr/bin/env bash
# Sourced by start.sh and test.sh: installs what the program needs (idempotent), builds it,
# and starts the Firebird server (user firebird; SYSDBA/masterkey, BRILADEX/DB_PASSWORD)
# and the SMTP server for runs (127.0.0.1:2525).
set -e
ROOT=$(cd "$(dirname "${BASH_SOURCE[0]}")/.." && pwd)
OUT="$ROOT/src/bin/Debug"
PKGS="mono-devel libmono-i18n-cjk4.0-cil xvfb xauth firebird3.0-server firebird3.0-utils gcc locales fonts-ipafont-gothic python3-aiosmtpd xdotool"
missing=$(for p in $PKGS; do dpkg-query -W -f='${Status}\n' "$p" 2>/dev/null | grep -q "ok installed" || echo "$p"; done)
if [ -n "$missing" ]; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $missing >/dev/null
fi
locale -a 2>/dev/null | grep -qi '^ja_JP.utf8$' || localedef -i ja_JP -f UTF-8 ja_JP.UTF-8
export PATH="$ROOT/stubs/xdg-open:$PATH" LANG=ja_JP.UTF-8 MONO_IOMAP=all ComSpec="$ROOT/stubs/cmd/cmd" FELICA_CARD_FILE="${FELICA_CARD_FILE:-/tmp/felica-card}"
unset LC_ALL

# Firebird server
if ! (exec 3<>/dev/tcp/127.0.0.1/3050) 2>/dev/null; then
  install -d -o firebird -g firebird -m 0770 /run/firebird3.0 /tmp/firebird
  runuser -u firebird -- isql-fb -q -user SYSDBA /var/lib/firebird/3.0/system/security3.fdb <<'SQL' >/dev/null
create or alter user SYSDBA password 'masterkey' using plugin Srp;
create or alter user BRILADEX password 'DB_PASSWORD' using plugin Srp;
grant create database to user BRILADEX;
commit;
SQL
  setsid setpriv --reuid=firebird --regid=firebird --init-groups /usr/sbin/firebird >>/tmp/firebird.log 2>&1 </dev/null &
  for _ in $(seq 50); do (exec 3<>/dev/tcp/127.0.0.1/3050) 2>/dev/null && break; sleep 0.2; done
fi

# SMTP server for runs and tests (prints each message it receives)
if ! (exec 3<>/dev/tcp/127.0.0.1/2525) 2>/dev/null; then
  setsid /usr/bin/python3 -m aiosmtpd -n -l 127.0.0.1:2525 >>/tmp/smtpd.log 2>&1 </dev/null &
  for _ in $(seq 50); do (exec 3<>/dev/tcp/127.0.0.1/2525) 2>/dev/null && break; sleep 0.2; done
fi

# makes DIR/BRILADEX.fdb through the server, as briladex, when it is missing
make_db() {
  install -d -o firebird -g firebird -m 0775 "$1"
  [ -f "$1/BRILADEX.fdb" ] || echo "create database 'localhost:$1/BRILADEX.fdb' user 'briladex' password 'DB_PASSWORD' DEFAULT CHARACTER SET SJIS_0208;" | isql-fb -q
}

dotnet build "$ROOT/src/SafetyManager6.vbproj" -nologo -v q
