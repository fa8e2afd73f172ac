#!/bin/bash
# Stand-in for the four carriers' desktop software (FedEx Ship Manager, DHL EasyShip, Endicia Galaxy,
# UPS WorldShip) as far as the carrier plug-ins (GaldeVan.Shipper.CarrierAccess.*) reach it: their ODBC exchange tables
# (Inbox/Outbox) in a private MariaDB (one database per carrier, socket only, no TCP), the unixODBC
# drivers and DSNs, the Windows registry keys (Mono's registry under MONO_REGISTRY_PATH), the Mono
# dllmap of the ODBC installer library, and the files each carrier's Initialize reads.
#
# Idempotent. Source it, or run it and eval what it prints, before the desktop program or the tests:
#   . stubs/carriers/setup.sh      or      eval "$(stubs/carriers/setup.sh)"
# It exports (and prints) ODBCSYSINI, ODBCINI, MONO_CONFIG, MONO_REGISTRY_PATH and WINDIR; the files
# live under $CARRIERS_RUN (default: run/carriers in the repository). Stop the database with:
#   stubs/carriers/setup.sh stop
carriers_setup() {
local HERE RUN SOCK PIDFILE DRIVER
HERE="$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)"
RUN="${CARRIERS_RUN:-$(cd "$HERE/../.." && pwd)/run/carriers}"
SOCK="$RUN/mysqld.sock"
PIDFILE="$RUN/mysqld.pid"
DRIVER=/usr/lib/x86_64-linux-gnu/odbc/libmaodbc.so
[ -f "$DRIVER" ] || DRIVER="$(find /usr/lib -name libmaodbc.so 2>/dev/null | head -n1)"

db_running() { [ -S "$SOCK" ] && [ -f "$PIDFILE" ] && kill -0 "$(cat "$PIDFILE")" 2>/dev/null; }

if [ "${1:-}" = "stop" ]; then
  if db_running; then kill "$(cat "$PIDFILE")"; fi
  return 0
fi

mkdir -p "$RUN"

# --- MariaDB: private server, socket on this machine only -------------------------------------
if ! db_running; then
  if [ ! -d "$RUN/data/mysql" ]; then
    mariadb-install-db --user=root --datadir="$RUN/data" --auth-root-authentication-method=socket \
      --skip-test-db >"$RUN/install-db.log" 2>&1 || { echo "see $RUN/install-db.log" >&2; return 1; }
  fi
  rm -f "$SOCK"
  mariadbd --no-defaults --user=root --datadir="$RUN/data" --socket="$SOCK" --pid-file="$PIDFILE" \
    --skip-networking --log-error="$RUN/mysqld.err" >/dev/null 2>&1 &
  for i in $(seq 1 60); do db_running && break; sleep 0.5; done
  db_running || { echo "MariaDB did not start, see $RUN/mysqld.err" >&2; return 1; }
fi
for c in fedex dhl endicia ups; do
  mariadb --no-defaults -uroot --socket="$SOCK" -e "CREATE DATABASE IF NOT EXISTS shipper_$c" || return 1
  mariadb --no-defaults -uroot --socket="$SOCK" "shipper_$c" <"$HERE/sql/$c.sql" || return 1
done

# --- unixODBC: drivers (also as the Access driver name the carriers check for) and DSNs ---------
mkdir -p "$RUN/odbc"
cat >"$RUN/odbc/odbcinst.ini" <<EOF
[MariaDB Unicode]
Driver=$DRIVER
Description=MariaDB Connector/ODBC

[Microsoft Access Driver (*.mdb)]
Driver=$DRIVER
Description=MariaDB Connector/ODBC, registered under the driver name the carriers look for
EOF
: >"$RUN/odbc/odbc.ini"
for dsn in "FedEx:fedex" "DHL:dhl" "Endicia:endicia" "UPS:ups"; do
  cat >>"$RUN/odbc/odbc.ini" <<EOF
[Shipper for ${dsn%%:*}]
Driver=Microsoft Access Driver (*.mdb)
Description=Shipper import/export database for ${dsn%%:*}
SOCKET=$SOCK
DATABASE=shipper_${dsn##*:}
USER=root

EOF
done

# --- Mono: the ODBC installer library (ODBCCP32.DLL) is not mapped by /etc/mono/config ----------
sed 's#</configuration>#\t<dllmap dll="i:odbccp32.dll" target="libodbcinst.so.2" os="!windows"/>\n</configuration>#' \
  /etc/mono/config >"$RUN/mono-config"

# --- Registry (Mono keeps it as folders of values.xml, lower-case key names) --------------------
regval() { # regval <Hive> <key path> <name> <value>
  local d="$RUN/registry/$1/$(echo "$2" | tr 'A-Z\\' 'a-z/')"
  mkdir -p "$d"
  printf '<values>\n<value name="%s"\ntype="string">%s</value>\n</values>\n' "$3" "$4" >"$d/values.xml"
}
regval LocalMachine 'Software/Microsoft/DataAccess' FullInstallVer 2.81.1117.0
# FedEx Ship Manager: the integration assistant's install folder (profiles are written under it)
mkdir -p "$RUN/fedex/Integration"
regval LocalMachine 'Software/FedEx Services/FedEx Integration/Assistant' InstallDirectory "$RUN/fedex/Integration"
# DHL EasyShip Connect: install folder with cfg/dhlClient.cfg; DB Connect found through its COM class
mkdir -p "$RUN/dhl/EasyShip/cfg" "$RUN/dhl/DBConnect"
regval LocalMachine 'Software/Microsoft/Windows/CurrentVersion/Uninstall/{1F26BB96-64B0-4873-B090-243E53738D93}' \
  InstallLocation "$RUN/dhl/EasyShip"
[ -f "$RUN/dhl/EasyShip/cfg/dhlClient.cfg" ] || cat >"$RUN/dhl/EasyShip/cfg/dhlClient.cfg" <<EOF
<?xml version="1.0" encoding="utf-8"?>
<Configuration>
  <Module name="CustomerDB">
    <Property name="Enable" value="Off" />
    <Property name="DirectAccess" value="Off" />
  </Module>
</Configuration>
EOF
regval ClassesRoot 'DHL.OdbcAccess.OdbcAdapter/CLSID' '' '{5D1E7C52-3A4B-4F0C-9E3D-6B1F2A7C8D90}'
regval ClassesRoot 'CLSID/{5D1E7C52-3A4B-4F0C-9E3D-6B1F2A7C8D90}/InprocServer32' CodeBase \
  "file://$RUN/dhl/DBConnect/DHL.OdbcAccess.dll"

# --- Endicia Galaxy: its per-user folder (profiles and data maps are written under it) ----------
mkdir -p "${XDG_CONFIG_HOME:-$HOME/.config}/Galaxy Ship"

# --- UPS WorldShip: UPSWSHIP.INI in %WINDIR%, SHIPMAIN.INI (net path), SHIPUSER.INI and the program
mkdir -p "$RUN/windows" "$RUN/ups/net" "$RUN/ups/program"
printf '[Config]\r\nNetPath=%s\r\nPath=%s\r\n' "$RUN/ups/net" "$RUN/ups/program" >"$RUN/windows/UPSWSHIP.INI"
[ -f "$RUN/ups/net/SHIPMAIN.INI" ] || printf '[Database]\r\nenableAutoExport=0\r\nenableEODExport=0\r\n' >"$RUN/ups/net/SHIPMAIN.INI"
[ -f "$RUN/ups/program/SHIPUSER.INI" ] || printf '[Configuration]\r\nApplicationType=Standalone PC\r\n[Database]\r\nenableKeyedImport=0\r\n' >"$RUN/ups/program/SHIPUSER.INI"
if [ ! -f "$RUN/ups/program/WORLDSHIPTD.EXE" ]; then
  dotnet build "$HERE/WorldShip/WorldShip.vbproj" -nologo -v q -o "$RUN/ups/build" >"$RUN/ups/build.log" 2>&1 \
    || { echo "WorldShip stand-in did not build, see $RUN/ups/build.log" >&2; return 1; }
  cp "$RUN/ups/build/WORLDSHIPTD.exe" "$RUN/ups/program/WORLDSHIPTD.EXE"
fi

# --- Environment for the program and the tests -------------------------------------------------
cat >"$RUN/env.sh" <<EOF
export ODBCSYSINI='$RUN/odbc'
export ODBCINI='$RUN/odbc/odbc.ini'
export MONO_CONFIG='$RUN/mono-config'
export MONO_REGISTRY_PATH='$RUN/registry'
export WINDIR='$RUN/windows'
EOF
. "$RUN/env.sh"
cat "$RUN/env.sh"
}
if (return 0 2>/dev/null); then carriers_setup "$@"; else carriers_setup "$@" || exit 1; fi
