#!/usr/bin/env bash
# Starts the program: builds it, starts the database stand-in, points the program's settings at it,
# and runs modMain.Main under Mono (pl-PL culture, under Xvfb where there is no display).
set -euo pipefail
cd "$(dirname "$0")"
[ -n "${KADRY_NO_BUILD:-}" ] || dotnet build Kadry.sln -nologo -v:q
# The database stand-in (stubs/SqlServer): SQL Server on 127.0.0.1 over SQLite files in $RUN/sqldata.
# KADRY_RUN_DIR (default run/) holds its data, its log and the program's registry settings.
SQL_PORT="${SQLSTUB_PORT:-14330}" SQL_PASSWORD="${SQLSTUB_PASSWORD:-standin}" RUN="${KADRY_RUN_DIR:-$PWD/run}"
mkdir -p "$RUN"
dotnet stubs/SqlServer/bin/Debug/SqlServer.dll --port "$SQL_PORT" --data "$RUN/sqldata" --password "$SQL_PASSWORD" >"$RUN/sqlserver.log" 2>&1 &
SQL_PID=$!
trap 'kill "$SQL_PID" 2>/dev/null || true' EXIT
for _ in $(seq 100); do (exec 3<>"/dev/tcp/127.0.0.1/$SQL_PORT") 2>/dev/null && break; sleep 0.1; done
# The program's settings (HKLM\SOFTWARE\Calritix): Mono keeps HKLM as XML under $MONO_REGISTRY_PATH.
export MONO_REGISTRY_PATH="$RUN/registry"
REG="$MONO_REGISTRY_PATH/LocalMachine/software/calritix"
mkdir -p "$REG"
python3 - "$REG/values.xml" "127.0.0.1,$SQL_PORT" "$SQL_PASSWORD" <<'PY'
import os, sys, xml.etree.ElementTree as ET
path, server, pwd = sys.argv[1:4]
root = ET.parse(path).getroot() if os.path.exists(path) else ET.Element("values")
want = {"ServerName": ("string", server), "Authorization": ("int", "1"), "Login": ("string", "sa"), "Password": ("string", pwd)}
for v in [v for v in root if v.get("name") in want]:
    root.remove(v)
for name, (typ, val) in want.items():
    ET.SubElement(root, "value", name=name, type=typ).text = val
ET.ElementTree(root).write(path, encoding="unicode")
PY
# Printing and print preview under Mono need a printer queue: with CUPS and its PDF printer installed
# (apt-get install cups printer-driver-cups-pdf), start it and make the PDF printer the default.
if command -v cupsd >/dev/null; then
  pgrep -x cupsd >/dev/null || cupsd
  lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -E -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_noopt.ppd
  lpadmin -d PDF
fi
# The program runs in the pl-PL culture; X input of Polish letters needs that C locale too.
locale -a 2>/dev/null | grep -qi '^pl_PL.utf8$' || localedef -i pl_PL -f UTF-8 pl_PL.UTF-8 2>/dev/null || true
export MONO_IOMAP=all LANG=pl_PL.UTF-8 LC_ALL=pl_PL.UTF-8
cd 003_KadryApplication/src/bin/Debug
if [ -n "${DISPLAY:-}" ]; then mono KadryApplication.exe "$@"; else xvfb-run -a -s "-screen 0 1280x1024x24" mono KadryApplication.exe "$@"; fi
