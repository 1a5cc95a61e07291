#!/usr/bin/env bash
# Starts the stand-ins the program needs, seeds the connection settings once, then runs the program under Mono.
# With --services-only it starts the stand-ins and seeds the settings, prints their pids and returns (tests use it).
set -euo pipefail
root=$(cd "$(dirname "$0")" && pwd)
data=${ACTIVOS_DATA:-$root/data}
port=${ACTIVOS_SQL_PORT:-1433}
smtp=${ACTIVOS_SMTP_PORT:-2525}
mkdir -p "$data/C:"
# The code also writes c:\... and the drive letter's case matters here: c: is the same folder as C:.
[ -e "$data/c:" ] || ln -s C: "$data/c:"
# The templates the code opens under C:\ControlActivos\Plantillas (the settings below name some of them).
mkdir -p "$data/C:/ControlActivos/Plantillas" "$data/C:/ControlActivos/Folios"
cp "$root"/001_prjCtrlActivos/src/Plantillas/* "$data/C:/ControlActivos/Plantillas/"

# Settings as a configured machine has them (Mono keeps VB's SaveSetting under ~/.mono/registry). ServerP holds the
# address def() looks for, so def() leaves the keys alone; Server/DB/Usuario/Pass point at the stand-in on this machine.
settings="$HOME/.mono/registry/CurrentUser/software/vb and vba program settings/controldeactivos/general"
if [ ! -f "$settings/values.xml" ]; then
  mkdir -p "$settings"
  {
    echo "<values>"
    for kv in "ServerP=10.15.254.153" "Server=127.0.0.1,$port" "DB=JalvofenBD" "Usuario=sa" "Pass=Activos2024" "Password=Activos2024" "Security=False" \
      "SmtpServidor=127.0.0.1" "SmtpPuerto=$smtp" "LectorIP1=127.0.0.1" "LectorIP2=127.0.0.2"; do
      echo "<value name=\"${kv%%=*}\" type=\"string\">${kv#*=}</value>"
    done
    # the template settings that have no default in the code name the templates installed above; the data folder
    # (set in frmConfigDB) is drive C:'s ControlActivos
    for kv in "PlantillaListado=C:\ControlActivos\Plantillas\Plantilla Listado.xls" "PlantillaSalidas=C:\ControlActivos\Plantillas\Formato Resguardo.xls" \
      "PMANTOS=C:\ControlActivos\Plantillas\LABOM.xlsx" "PBAJAS=C:\ControlActivos\Plantillas\LABORM.xlsx" "PSALAS=C:\ControlActivos\Plantillas\SALAS.xlsx" \
      "RutaDatos=C:\ControlActivos"; do
      echo "<value name=\"${kv%%=*}\" type=\"string\">${kv#*=}</value>"
    done
    echo "</values>"
  } > "$settings/values.xml"
fi

pids=""
# SQL Server stand-in (stubs/SqlServer) on 127.0.0.1:$port, one SQLite file per database under $data
if ! (exec 3<>/dev/tcp/127.0.0.1/$port) 2>/dev/null; then
  dotnet "$root/stubs/SqlServer/bin/Release/net10.0/SqlServer.dll" --port "$port" --data "$data" --schema "$root/001_prjCtrlActivos/src/BaseDatos/JalvofenBD.sql" > "$data/sqlserver.log" 2>&1 &
  pids="$pids $!"
  for _ in $(seq 1 100); do (exec 3<>/dev/tcp/127.0.0.1/$port) 2>/dev/null && break; sleep 0.2; done
fi

# Mail: the SMTP server the mail settings name (SmtpServidor/SmtpPuerto, as frmConfiguraMail keeps them; the App.config
# says the same port 2525), Debian's aiosmtpd; each mail lands as a file in the Maildir $data/mail
if ! (exec 3<>/dev/tcp/127.0.0.1/$smtp) 2>/dev/null; then
  /usr/bin/python3 -m aiosmtpd -n -l 127.0.0.1:$smtp -c aiosmtpd.handlers.Mailbox "$data/mail" > "$data/mail.log" 2>&1 &
  pids="$pids $!"
  for _ in $(seq 1 100); do (exec 3<>/dev/tcp/127.0.0.1/$smtp) 2>/dev/null && break; sleep 0.1; done
fi

if [ "${1:-}" = "--services-only" ]; then echo "$pids"; exit 0; fi
# The spare-parts web service (stubs/WebService), reached through the program's HTTP proxy setting
python3 "$root/stubs/WebService/refacciones_ws.py" --listen 127.0.0.1:8088 --dir "$data/ws" --record "$data/ws.jsonl" --lifetime 86400 > "$data/ws.log" 2>&1 &
pids="$pids $!"
export http_proxy=http://127.0.0.1:8088
trap '[ -n "$pids" ] && kill $pids 2>/dev/null' EXIT
# MONO_IOMAP maps the code's C:\... paths to ./C:/... under the working folder: the data folder holds drive C.
cd "$data"
MONO_IOMAP=all mono "$root/001_prjCtrlActivos/src/bin/Release/net48/prjCtrlActivos.exe"
