#!/bin/bash
# Builds cybeLio and runs its tests under Mono and Xvfb against a MariaDB started here.
# Installs what is missing with apt-get (Debian, as root). Ends with "N passed, N failed".
set -e
cd "$(dirname "$0")"
need=""
for p in mono-complete mariadb-server xvfb xauth fonts-nanum gcc cups printer-driver-cups-pdf locales poppler-utils; do
  dpkg -s "$p" >/dev/null 2>&1 || need="$need $p"
done
if [ -n "$need" ]; then
  apt-get update -q && DEBIAN_FRONTEND=noninteractive apt-get install -y -q $need
fi

# The Korean culture of the users' Windows: Mono takes it from LANG, once the locale is generated.
if ! locale -a | grep -qix 'ko_KR.utf8'; then
  echo "ko_KR.UTF-8 UTF-8" >> /etc/locale.gen && locale-gen >/dev/null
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
# cairo 1.16 gives every subset of a font the same FontName in the PostScript that Mono prints, and the PDF printer's
# ghostscript then turns all but one into Type 3 fonts that carry no text: each font is named by its own key instead.
grep -q '^GSCall' /etc/cups/cups-pdf.conf || echo 'GSCall %s -q -dCompatibilityLevel=%s -dNOPAUSE -dBATCH -dSAFER -sDEVICE=pdfwrite -sOutputFile="%s" -dAutoRotatePages=/PageByPage -dAutoFilterColorImages=false -dColorImageFilter=/FlateEncode -dPDFSETTINGS=/prepress -c "/definefont { 1 index type /nametype eq 1 index wcheck and { dup /FontName 3 index put } if //definefont } bind def" -f %s' >> /etc/cups/cups-pdf.conf

dotnet build cybeLio.sln -nologo -v q
for d in src/bin/Debug tests/bin/Debug; do
  gcc -shared -fPIC -O2 -o "$d/libkernel32.so" stubs/kernel32/ini.c
done

cd tests/bin/Debug
export MONO_IOMAP=all LANG=ko_KR.UTF-8
set +e
xvfb-run -a mono xunit.console.exe cybeLio.Tests.dll -noshadow -xml results.xml
python3 - <<'PY'
import xml.etree.ElementTree as E
a = E.parse("results.xml").getroot().find("assembly")
print(f"{a.get('passed')} passed, {int(a.get('failed')) + int(a.get('errors', 0))} failed")
PY
grep -q 'failed="0"' results.xml && ! grep -q '<assembly[^>]*errors="[1-9]' results.xml
