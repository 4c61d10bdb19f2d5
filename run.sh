#!/usr/bin/env bash
# NorviNo here: ./run.sh test builds and runs the tests; ./run.sh start starts the program.
# Both first start the project's MariaDB (its own data directory, case-insensitive table names,
# sql_mode '') on 127.0.0.1:3306 and load db/schema.sql, which is idempotent; then they set up the
# device stand-ins (stubs/Zebra, stubs/Designer, stubs/Placa, CUPS queues, socat pty pairs in
# /tmp/norvino), which stop when the command ends.
set -euo pipefail
cd "$(dirname "$0")"
DBDIR=${NORVINO_DBDIR:-/var/lib/norvino-mariadb}
SOCK=/run/mysqld/mysqld.sock
export MONO_IOMAP=all
DEV=/tmp/norvino

db() {
  if [ "$(mariadb -uroot -N -e 'select @@lower_case_table_names' 2>/dev/null)" != "1" ]; then
    service mariadb stop >/dev/null 2>&1 || true
    mkdir -p "$DBDIR" /run/mysqld && chown mysql:mysql "$DBDIR" /run/mysqld
    if [ ! -d "$DBDIR/data/mysql" ]; then
      mariadb-install-db --user=mysql --datadir="$DBDIR/data" --lower-case-table-names=1 --skip-test-db >/dev/null
    fi
    (setsid mariadbd --no-defaults --user=mysql --datadir="$DBDIR/data" --socket=$SOCK \
      --pid-file="$DBDIR/mysqld.pid" --port=3306 --bind-address=127.0.0.1 \
      --lower-case-table-names=1 --sql-mode='' --log-error="$DBDIR/err.log" >/dev/null 2>&1 &)
    for _ in $(seq 1 60); do mariadb-admin -uroot ping >/dev/null 2>&1 && break; sleep 1; done
  fi
  # The root login that FrmDadosServer writes by default: root with its default password.
  mariadb -uroot -e "ALTER USER root@localhost IDENTIFIED VIA unix_socket OR mysql_native_password USING PASSWORD('DB_PASSWORD_PLACEHOLDER')"
  mariadb -uroot < db/schema.sql
  # The account that FrmUtility's table fields (Button2) log in with, on the developer server.
  mariadb -uroot -e "CREATE USER IF NOT EXISTS appuser@localhost IDENTIFIED BY 'DB_PASSWORD';
    GRANT SELECT ON Dalnovio_Aplicador.* TO appuser@localhost"
  # The label designer row points at the designer stand-in's launcher.
  mariadb -uroot Dalnovio_Aplicador -e "INSERT INTO softdesigner (IdSoftDesigner, Descricao, Software,
    NomeFileZPL, LabelPadrao) VALUES (1, 'Zebra Designer', '$PWD/stubs/Designer/designer', 'Teste.zpl',
    'Label_Padrao.lbl') ON DUPLICATE KEY UPDATE Software = VALUES(Software)"
}

# CUPS with the raw queue Zebra1 (to the Zebra stand-in) and the default queue PDF (cups-pdf,
# files in ~/PDF); then the Zebra stand-in, the board and both barcode readers, each serial port a
# socat pty pair whose ends $DEV/ttyPlaca and $DEV/ttyBarcode the program opens.
dispositivos() {
  lpstat -r 2>/dev/null | grep -q "is running" || cupsd
  for _ in $(seq 1 20); do lpstat -r 2>/dev/null | grep -q "is running" && break; sleep 0.5; done
  lpadmin -p Zebra1 -E -v socket://127.0.0.1:9100
  lpadmin -p PDF -E -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd 2>/dev/null
  lpadmin -d PDF
  for s in Zebra Designer Placa; do dotnet build stubs/$s/$s.vbproj -nologo -v q >/dev/null; done
  para
  mkdir -p $DEV
  for f in leitor leitor-rede; do [ -p $DEV/$f ] || mkfifo $DEV/$f; done
  inicia socat-placa socat pty,raw,echo=0,link=$DEV/ttyPlaca pty,raw,echo=0,link=$DEV/ttyPlacaDev
  inicia socat-barcode socat pty,raw,echo=0,link=$DEV/ttyBarcode pty,raw,echo=0,link=$DEV/ttyBarcodeDev
  for _ in $(seq 1 20); do [ -e $DEV/ttyPlacaDev ] && [ -e $DEV/ttyBarcodeDev ] && break; sleep 0.2; done
  inicia zebra mono stubs/Zebra/bin/Debug/net48/Zebra.exe 9100 $DEV/zebra.zpl
  for _ in $(seq 1 20); do (exec 3<>/dev/tcp/127.0.0.1/9100) 2>/dev/null && break; sleep 0.2; done
  inicia placa mono stubs/Placa/bin/Debug/net48/Placa.exe $DEV/ttyPlacaDev $DEV/placa.log
  inicia leitor mono stubs/Placa/bin/Debug/net48/Placa.exe leitor $DEV/ttyBarcodeDev $DEV/leitor
  inicia leitor-rede mono stubs/Placa/bin/Debug/net48/Placa.exe rede 9004 $DEV/leitor-rede
  trap para EXIT
}
inicia() { local n=$1; shift; "$@" >>$DEV/$n.out 2>&1 & echo $! >$DEV/$n.pid; }
para() { for p in $DEV/*.pid; do if [ -e "$p" ]; then kill "$(cat "$p")" 2>/dev/null || true; rm -f "$p"; fi; done; }

# The program's folder $1: the label template beside the program, and in Configuracao.xml the
# serial ports set to the pty ends and the developer server to this machine's MariaDB.
pasta() {
  cp stubs/Designer/Label_Padrao.lbl "$1/"
  python3 - "$1/Configuracao.xml" $DEV <<'PY'
import os, sys, xml.etree.ElementTree as ET
f, dev = sys.argv[1], sys.argv[2]
raiz = ET.parse(f).getroot() if os.path.exists(f) else ET.Element("Configuracao")
c = raiz.find("Conexoes")
c = ET.SubElement(raiz, "Conexoes") if c is None else c
for k, v in (("PortaSerialPlaca", dev + "/ttyPlaca"), ("PortaSerialBarcode", dev + "/ttyBarcode"),
             ("IpServidorDev", "localhost"), ("PortaServidorDev", "3306")):
    (c.find(k) if c.find(k) is not None else ET.SubElement(c, k)).text = v
ET.ElementTree(raiz).write(f)
PY
}

case "${1:-}" in
  test)
    db
    dispositivos
    dotnet build tests/NorviNo.Tests.vbproj -nologo -v q
    # The runner is copied beside the tests, so the program's folder (Configuracao.xml) is there.
    cp ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/* tests/bin/Debug/net48/
    pasta tests/bin/Debug/net48
    cd tests/bin/Debug/net48
    xvfb-run -a mono xunit.console.exe NorviNo.Tests.dll -parallel none -noappdomain -xml ../../results.xml ${XARGS:-}
    ;;
  start)
    db
    dispositivos
    dotnet build src/NorviNo.vbproj -nologo -v q
    pasta src/bin/Debug/net48
    if [ -n "${DISPLAY:-}" ]; then mono src/bin/Debug/net48/NorviNo.exe; else xvfb-run -a mono src/bin/Debug/net48/NorviNo.exe; fi
    ;;
  *) echo "usage: $0 test|start" >&2; exit 2 ;;
esac
