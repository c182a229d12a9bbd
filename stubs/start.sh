#!/usr/bin/env bash
# Starts TestPort on this machine, with the stand-ins that README.md names:
#   builds TestPort.exe, the launcher and the two C libraries; registers the Access ODBC
#   stand-in with unixODBC; makes PortBytes.accdb beside TestPort.exe from src/PortBytes.sql
#   when it is missing; starts the port pair /dev/ttyS90 <-> /dev/ttyS91 when it is not there;
#   then runs TestPort through the launcher with MONO_IOMAP=all and the modem-line shim, under
#   xvfb-run when there is no DISPLAY. Help > Topics opens TestPort.chm in the program that
#   MONO_HELP_VIEWER names: xchm, unless the caller has set it.
# With arguments, it runs that command in the same setting instead (the tests do).
set -e
root=$(cd "$(dirname "$0")/.." && pwd)
out="$root/src/bin/Debug"
lib="$root/stubs/bin"
mkdir -p "$lib"

for project in src/TestPort.vbproj stubs/Launcher/TestPortLauncher.vbproj; do
    log=$(dotnet build -nologo "$root/$project") || { echo "$log" >&2; exit 1; }
done

sqlite_driver=$(dpkg -L libsqliteodbc | grep '/libsqlite3odbc\.so$')
gcc -shared -fPIC -O2 -Wall -o "$lib/libaccessodbc.so" "$root/stubs/accessodbc.c" \
    -Wl,--no-as-needed "$sqlite_driver" -ldl -Wl,-rpath,"$(dirname "$sqlite_driver")"
gcc -shared -fPIC -O2 -Wall -o "$lib/libmodemlines.so" "$root/stubs/modemlines.c" -ldl

driver="Microsoft Access Driver (*.mdb, *.accdb)"
if ! grep -qF "Driver=$lib/libaccessodbc.so" /etc/odbcinst.ini 2>/dev/null; then
    odbcinst -u -d -n "$driver" >/dev/null 2>&1 || true
    printf '[%s]\nDescription=Stand-in: the SQLite3 ODBC driver under the Access driver'"'"'s name\nDriver=%s\n' \
        "$driver" "$lib/libaccessodbc.so" | odbcinst -i -d -r >/dev/null
fi

[ -f "$out/PortBytes.accdb" ] || sqlite3 "$out/PortBytes.accdb" < "$root/src/PortBytes.sql"

if ! pgrep -f "link=/dev/ttyS90" >/dev/null; then
    socat pty,raw,echo=0,link=/dev/ttyS90 pty,raw,echo=0,link=/dev/ttyS91 >/dev/null 2>&1 &
    for _ in $(seq 50); do [ -e /dev/ttyS91 ] && break; sleep 0.1; done
fi

export MONO_IOMAP=all LD_PRELOAD="$lib/libmodemlines.so" MONO_HELP_VIEWER="${MONO_HELP_VIEWER:-xchm}"
[ $# -gt 0 ] || set -- mono "$out/TestPortLauncher.exe"
if [ -z "$DISPLAY" ]; then
    exec xvfb-run -a -s "-screen 0 1600x1000x24" "$@"
fi
exec "$@"
