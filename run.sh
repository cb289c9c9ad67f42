#!/usr/bin/env bash
# Builds SydeRia and starts it with what it needs on this machine, or builds and runs its tests:
#   bash run.sh        starts the program
#   bash run.sh test   builds and runs the tests
# Both start MariaDB if it is not running, make the database and its user (as root), load db/ when
# the database is empty, start the portal stand-in and put the other stand-ins of stubs/ in place.
set -euo pipefail
cd "$(dirname "$0")"
# The tests run on a display of their own, with a window manager so that a window can be minimised.
if [ "${1:-}" = test ] && [ -z "${SYDERIA_XVFB:-}" ]; then
  SYDERIA_XVFB=1 exec xvfb-run -a -s "-screen 0 1280x800x24" bash "$0" "$@"
fi

# The database that src/App.config names.
conexion="Server=localhost;Database=syderia;User ID=syderia;Password=syderia;SslMode=None"
pgrep -x mariadbd >/dev/null || service mariadb start
mysql -e "CREATE DATABASE IF NOT EXISTS syderia; CREATE USER IF NOT EXISTS 'syderia'@'localhost' IDENTIFIED BY 'syderia'; GRANT ALL ON syderia.* TO 'syderia'@'localhost'"
mysql syderia -e "SELECT 1 FROM user LIMIT 1" >/dev/null 2>&1 || cat db/schema.sql db/datos.sql | mysql syderia

proyecto=src
dotnet build src -nologo -v q
[ "${1:-}" = test ] && proyecto=tests && dotnet build tests -nologo -v q
dotnet build stubs/Portal -nologo -v q -o stubs/Portal/bin/salida
salida=$proyecto/bin/Debug/net48
# Mono loads a library named user32.DLL beside the program before its own.
gcc -shared -fPIC -o "$salida/user32.DLL" stubs/user32.c
mkdir -p "$salida/../XSNacars"
cp stubs/XSNacars "$salida/../XSNacars/XSNacars.exe"

# The portal stand-in is the proxy for the portal's hosts; stubs/xdg-open is the browser.
puerto=8085
mono stubs/Portal/bin/salida/Portal.exe $puerto "$conexion" &
portal=$!
trap 'kill $portal 2>/dev/null || true' EXIT
export http_proxy=http://127.0.0.1:$puerto PATH="$PWD/stubs:$PATH" MONO_IOMAP=all
if [ "${1:-}" = test ]; then
  openbox &
  trap 'kill $portal $! 2>/dev/null || true' EXIT
  dotnet test tests --no-build "${@:2}"
else
  mono "$salida/SydeRia.exe"
fi
