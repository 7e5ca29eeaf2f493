#!/usr/bin/env bash
# Starts what the program needs on this machine, without systemd: MariaDB on 127.0.0.1
# (database and user of settings.ini) and a CUPS PDF printer made the default (PDFs land in ~/PDF).
# Used by .ci/run, by the README's test command and by its start command. Safe to run again.
set -e
DB=${TEMPUS_DB:-tempus}; DBUSER=${TEMPUS_DBUSER:-user}; DBPASS=${TEMPUS_DBPASS:-tempus}

if ! mariadb-admin ping >/dev/null 2>&1; then
  mkdir -p /run/mysqld && chown mysql:mysql /run/mysqld
  [ -d /var/lib/mysql/mysql ] || mariadb-install-db --user=mysql >/dev/null
  (mariadbd --user=mysql --bind-address=127.0.0.1 >/tmp/mariadbd.log 2>&1 &)
  for i in $(seq 1 60); do mariadb-admin ping >/dev/null 2>&1 && break; sleep 1; done
fi
mariadb -e "CREATE DATABASE IF NOT EXISTS \`$DB\`;
  CREATE USER IF NOT EXISTS '$DBUSER'@'127.0.0.1' IDENTIFIED BY '$DBPASS';
  CREATE USER IF NOT EXISTS '$DBUSER'@'localhost' IDENTIFIED BY '$DBPASS';
  GRANT ALL PRIVILEGES ON *.* TO '$DBUSER'@'127.0.0.1';
  GRANT ALL PRIVILEGES ON *.* TO '$DBUSER'@'localhost'; FLUSH PRIVILEGES;"

if ! lpstat -r 2>/dev/null | grep -q "is running"; then
  (cupsd >/dev/null 2>&1 || true)
  for i in $(seq 1 30); do lpstat -r 2>/dev/null | grep -q "is running" && break; sleep 1; done
fi
if ! lpstat -p PDF >/dev/null 2>&1; then
  lpadmin -p PDF -v cups-pdf:/ -E -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd
fi
lpadmin -d PDF

# The licence stand-in (stubs/LicenceServer, always refuses) on 127.0.0.1:8765, the endpoint of
# App.config; built here first on a clean clone.
LICENCE=$(cd "$(dirname "$0")/.." && pwd)/stubs/LicenceServer
if ! (exec 3<>/dev/tcp/127.0.0.1/8765) 2>/dev/null; then
  [ -f "$LICENCE/bin/Debug/net48/LicenceServer.exe" ] || dotnet build "$LICENCE/LicenceServer.vbproj" -nologo -v q
  (mono "$LICENCE/bin/Debug/net48/LicenceServer.exe" 8765 >/tmp/licence-server.log 2>&1 &)
  for i in $(seq 1 30); do (exec 3<>/dev/tcp/127.0.0.1/8765) 2>/dev/null && break; sleep 1; done
fi
