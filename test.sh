#!/bin/bash
# Builds cybeLio and runs its tests under Mono and Xvfb against a MariaDB started here.
# Installs what is missing with apt-get (Debian, as root). Ends with "N passed, N failed".
set -e
cd "$(dirname "$0")"
need=""
for p in mono-complete mariadb-server xvfb xauth fonts-nanum gcc cups printer-driver-cups-pdf; do
  dpkg -s "$p" >/dev/null 2>&1 || need="$need $p"
done
if [ -n "$need" ]; then
  apt-get update -q && DEBIAN_FRONTEND=noninteractive apt-get install -y -q $need
fi

# The database and the user that src/SuClient.ini names.
service mariadb start >/dev/null 2>&1 || (mysqld_safe >/dev/null 2>&1 &)
for i in $(seq 1 30); do mysqladmin ping >/dev/null 2>&1 && break; sleep 1; done
mysql -e "DROP DATABASE IF EXISTS cybelio; DROP DATABASE IF EXISTS jinryo1; DROP DATABASE IF EXISTS hanbang1;
  CREATE DATABASE cybelio CHARACTER SET utf8mb4;
  CREATE USER IF NOT EXISTS 'cybelio'@'localhost' IDENTIFIED BY 'cybelio';
  CREATE USER IF NOT EXISTS 'cybelio'@'127.0.0.1' IDENTIFIED BY 'cybelio';
  GRANT ALL ON *.* TO 'cybelio'@'localhost'; GRANT ALL ON *.* TO 'cybelio'@'127.0.0.1'; FLUSH PRIVILEGES;"

# The printer: cups with the PDF printer (cups-pdf writes to ~/PDF), made the default.
service cups start >/dev/null 2>&1 || true
for i in $(seq 1 15); do lpstat -r >/dev/null 2>&1 && break; sleep 1; done
lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd -E 2>/dev/null
lpadmin -d PDF

dotnet build cybeLio.sln -nologo -v q
for d in src/bin/Debug tests/bin/Debug; do
  gcc -shared -fPIC -O2 -o "$d/libkernel32.so" stubs/kernel32/ini.c
done

cd tests/bin/Debug
export MONO_IOMAP=all
set +e
xvfb-run -a mono xunit.console.exe cybeLio.Tests.dll -noshadow -xml results.xml
python3 - <<'PY'
import xml.etree.ElementTree as E
a = E.parse("results.xml").getroot().find("assembly")
print(f"{a.get('passed')} passed, {int(a.get('failed')) + int(a.get('errors', 0))} failed")
PY
grep -q 'failed="0"' results.xml && ! grep -q '<assembly[^>]*errors="[1-9]' results.xml
