#!/usr/bin/env bash
# The start: builds the setup and the stand-ins, starts MariaDB (for MySQL) and the download server on
# 127.0.0.1, lays out a fresh folder that stands in for the machine, and runs the setup in it.
# Usage: bash stubs/run.sh [--mysql ROOTPASSWORD]
#   --mysql installs and configures the MySQL package first, with that root password.
set -euo pipefail
stubs=$(cd "$(dirname "$0")" && pwd)
work=$(mktemp -d /tmp/setup-run.XXXXXX)
port=${PORT:-8765}
echo "run folder: $work"

build() { dotnet build "$1" -c Release -o "$2" -nologo -v q "${@:3}" > "$work/build.log" || { cat "$work/build.log"; exit 1; }; }
build "$stubs/../src/main.vbproj" "$work/app"
build "$stubs/ServiceProcess" "$work/app"
build "$stubs/HNetCfg" "$work/app"
build "$stubs/Qacc" "$work/qacc-1.0.0.0"
build "$stubs/Qacc" "$work/qacc-1.0.0.1" -p:Version=1.0.0.1
build "$stubs/UltraViewer" "$work/ultraviewer"

# The download server's folder, laid out after Module1's addresses.
srv=$work/server/download
mkdir -p "$srv/backup" "$srv/qacc/update"
cp "$work/app/MySql.Data.dll" "$srv/backup/MySql.Data.dll"
cp "$work/app/DotNetZip.dll" "$srv/backup/Ionic.zip.dll"
cp "$work/ultraviewer/UltraViewer_setup_6.2_en.exe" "$srv/backup/"
echo 1.0.0.1 > "$srv/qacc/update/tag.txt"
(cd "$work/qacc-1.0.0.1" && python3 -m zipfile -c "$srv/qacc/update/update.zip" Qacc.exe)
(cd "$stubs/database" && python3 -m zipfile -c "$srv/qacc/database.zip" *.sql)

# Stand-in packages: files/ goes under / (C:\ here), links/ into the current folder (see msiexec.exe).
pkg=$work/packages
bin="Program Files/MySQL/MySQL Server 5.5/bin"
mkdir -p "$pkg/mysql/files/$bin" "$pkg/mysql/links"
cp "$stubs/mysql/mysqlinstanceconfig.exe" "$stubs/mysql/mysql" "$pkg/mysql/files/$bin/"
ln -s . "$pkg/mysql/links/C:\\${bin//\//\\}"
ln -s "/$bin/mysql" "$pkg/mysql/links/mysql.exe"
ln -s "/$bin/mysql" "$pkg/mysql/links/C:\\${bin//\//\\}\\mysql"
crystal="Program Files/SAP BusinessObjects/Crystal Reports for .NET Framework 4.0"
mkdir -p "$pkg/crystal/files/$crystal" "$pkg/crystal/links"
echo "Stand-in for the report runtime." > "$pkg/crystal/files/$crystal/placeholder.txt"
qacc="Program Files (x86)/Lanmemex/Qacc"
mkdir -p "$pkg/qacc/files/$qacc" "$pkg/qacc/links"
cp "$work/qacc-1.0.0.0/Qacc.exe" "$pkg/qacc/files/$qacc/"
ln -s Qacc.exe "$pkg/qacc/files/$qacc/qacc.exe"
ln -s "/$qacc" "$pkg/qacc/links/C:\\${qacc//\//\\}"
for exe in Qacc.exe qacc.exe; do ln -s "/$qacc/$exe" "$pkg/qacc/links/C:\\${qacc//\//\\}\\$exe"; done
for p in mysql-5.5.28-winx64:mysql mysql-5.5.28-win32:mysql CRRuntime_64bit_13_0_20:crystal CRRuntime_32bit_13_0_20:crystal; do
  tar -cf "$srv/backup/${p%%:*}.msi" -C "$pkg/${p#*:}" files links
done
tar -cf "$srv/qacc/QaccSetup.msi" -C "$pkg/qacc" files links

# MariaDB on port 3306 and the download server on 127.0.0.1.
mariadb-admin ping > /dev/null 2>&1 || service mariadb start > /dev/null
python3 -m http.server "$port" --bind 127.0.0.1 --directory "$work/server" > "$work/server.log" 2>&1 &
server=$!
trap 'kill $server' EXIT
sed -i "s#http://download.shop.example/download/#http://127.0.0.1:$port/download/#" "$work/app/main.exe.config"

# The machine: a fresh current folder, its own temp folder, msiexec on PATH, and C: (Mono starts
# "C:\A\b.exe" without the shell only when both that entry and C:/A/b.exe are there).
machine=$work/machine
mkdir -p "$machine/tmp"
ln -s / "$machine/C:"
touch "$machine/services.txt"
cd "$machine"
export PATH="$stubs:$PATH" TMPDIR="$machine/tmp"
if [ "${1:-}" = "--mysql" ]; then
  msiexec.exe /i "$srv/backup/mysql-5.5.28-winx64.msi" /quiet
  "/$bin/mysqlinstanceconfig.exe" -i -q ServiceName=MySQL55 "RootPassword=$2"
fi
if [ -n "${DISPLAY:-}" ]; then mono "$work/app/main.exe"; else xvfb-run -a mono "$work/app/main.exe"; fi
