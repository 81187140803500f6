#!/bin/bash
# Starts one program with the stand-ins it needs (see README "Start the programs"):
#   ./start.sh geslab            main program 009 with the SQL Server and services stand-ins
#   ./start.sh agenda            agenda 014 with the SQL Server stand-in
#   ./start.sh mail <operator> <user> <database>   the mail sender of 009 (frmEmail) with the SMTP stand-in on port 25
#   ./start.sh b2b /Method //in.json //out.json [/User /Password]   command-line tool 001 with the services stand-in
# Builds what the program needs, starts the stand-ins on the data folder (kept between runs), runs the program
# (under xvfb-run when no DISPLAY is set) and stops the stand-ins it started when the program ends.
# Settings: DATA (default /tmp/geslab-data, for b2b /tmp/b2b-data), SQL_PORT (1433), SERVICES_PORT (8731).
set -e
cd "$(dirname "$0")"
ROOT=$PWD
PROGRAM=$1; shift || true
SQL_PORT=${SQL_PORT:-1433}
SERVICES_PORT=${SERVICES_PORT:-8731}
export LANG=it_IT.UTF-8 MONO_IOMAP=all
PIDS=()
trap 'for p in "${PIDS[@]}"; do kill "$p" 2>/dev/null; done' EXIT

build() { local p out; for p in "$@"; do out=$(dotnet build "$p" -c Release -nologo -v q -clp:ErrorsOnly 2>&1) || { echo "$out" >&2; exit 1; }; done; }

# start <name> <port> <command...>: starts a stand-in and waits until its port answers
start() {
  local name=$1 port=$2; shift 2
  if (exec 3<>/dev/tcp/127.0.0.1/"$port") 2>/dev/null; then echo "port $port is in use: choose another (SQL_PORT, SERVICES_PORT)" >&2; exit 1; fi
  "$@" > "$DATA/$name.log" 2>&1 &
  PIDS+=($!)
  for _ in $(seq 100); do (exec 3<>/dev/tcp/127.0.0.1/"$port") 2>/dev/null && return 0; sleep 0.2; done
  echo "$name did not start on port $port (see $DATA/$name.log)" >&2; exit 1
}

run() { if [ -z "$DISPLAY" ]; then xvfb-run -a -s "-screen 0 1600x1000x24" mono "$@"; else mono "$@"; fi; }

sql() {
  build stubs/SqlServer/SqlServerStub.csproj
  start sql "$SQL_PORT" dotnet stubs/SqlServer/bin/Release/net10.0/SqlServerStub.dll --port "$SQL_PORT" --data "$DATA"
}

case "$PROGRAM" in
  geslab)
    DATA=${DATA:-/tmp/geslab-data}; mkdir -p "$DATA/servizi/dem"
    build GesLab.Net/src/GesLabNet.vbproj stubs/Services/ServicesStub.csproj
    BIN=GesLab.Net/src/bin/Release/net48
    sed -i "s/^Server=[^\r]*/Server=127.0.0.1,$SQL_PORT/I; /^Servizi=/Id" "$BIN/GesLab.Ini"
    printf 'Servizi=http://127.0.0.1:%s\r\n' "$SERVICES_PORT" >> "$BIN/GesLab.Ini"
    # the certificate that encrypts PINs and tax codes; its key goes to the stand-in
    if [ ! -f "$DATA/servizi/dem/SanitelCF.key" ] || [ ! -f "$BIN/Cer/SanitelCF.cer" ]; then
      mkdir -p "$BIN/Cer"
      openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj /CN=SanitelCF -keyout "$DATA/servizi/dem/SanitelCF.key" -out "$DATA/servizi/sanitel.pem" 2>/dev/null
      openssl x509 -in "$DATA/servizi/sanitel.pem" -outform DER -out "$BIN/Cer/SanitelCF.cer"
    fi
    sql
    start servizi "$SERVICES_PORT" dotnet stubs/Services/bin/Release/net10.0/ServicesStub.dll --port "$SERVICES_PORT" --data "$DATA/servizi"
    run "$BIN/GesLab.Net.exe" "$@"
    ;;
  agenda)
    DATA=${DATA:-/tmp/geslab-data}; mkdir -p "$DATA"
    build LabAgenda/src/LabAgenda.vbproj
    BIN=LabAgenda/src/bin/Release/net48
    sed -i "s/^SERVER=[^\r]*/SERVER=127.0.0.1,$SQL_PORT/I" "$BIN/GesLab.Ini"
    sql
    run "$BIN/LabAgenda.exe" "$@"
    ;;
  mail)
    DATA=${DATA:-/tmp/geslab-data}; mkdir -p "$DATA/servizi" "$DATA/Temp"
    build GesLab.Net/src/GesLabNet.vbproj stubs/Services/ServicesStub.csproj
    start posta 25 dotnet stubs/Services/bin/Release/net10.0/ServicesStub.dll --port "$SERVICES_PORT" --data "$DATA/servizi" --smtp 25
    cd "$DATA"   # frmEmail reads the caller's Temp\<operator>_FileEmail.txt from the current folder
    run "$ROOT/GesLab.Net/src/bin/Release/net48/GesLab.Net.exe" "$@"
    ;;
  b2b)
    DATA=${DATA:-/tmp/b2b-data}; mkdir -p "$DATA/hub/inbox" "$DATA/tmp"
    export TMPDIR=$DATA/tmp   # the tool caches the hub login there: it belongs to this stand-in's data
    build RALNELIA.B2B.Library.Servizi.Pres_B2BInterop/src/RALNELIAB2BLibraryServiziPresB2B.vbproj stubs/Services/ServicesStub.csproj stubs/DoapAnagrafica/DoapAnagrafica.vbproj
    BIN=$ROOT/RALNELIA.B2B.Library.Servizi.Pres_B2BInterop/src/bin/Release/net48
    CONFIG=$BIN/RALNELIA.B2B.Library.Servizi.Pres_B2BInterop.exe.config
    sed -i "s#127\.0\.0\.1:[0-9]*#127.0.0.1:$SERVICES_PORT#g" "$CONFIG"
    trap 'for p in "${PIDS[@]}"; do kill "$p" 2>/dev/null; done; sed -i "s#127\.0\.0\.1:[0-9]*#127.0.0.1:8731#g" "$CONFIG"' EXIT
    # the installation that /SD_GetCredential reads: EVOL-STD on the root of the exe's drive (README)
    EVOL=/EVOL-STD
    if [ ! -f "$EVOL/UTENTI/GestioneUtenti.mdb" ]; then
      mkdir -p "$EVOL/UTENTI" "$EVOL/ITALMENU" "$EVOL/ANAGRAFICA"
      printf '[Drive]\r\nArchiviUNC=/E\r\n' > "$EVOL/drvArc.ini"
      printf '[Instance]\r\nName=0\r\n[0]\r\nMachineName=127.0.0.1\r\n' > "$EVOL/ServerConfig.Ini"
      prog() { printf '<Programmi><ID>%s</ID><Key>%s</Key><Year/><Name>%s</Name><Title>%s</Title><Path>%s</Path><CompletePath>%s</CompletePath><Drive/><ArchiveDrive/><DatiDrive/><DbPrefix/><FileName/><NetProcedure>true</NetProcedure><CreateAppDomain>true</CreateAppDomain><SystemDb/><XmlFile/><SectionID>0</SectionID><Order>%s</Order><External>false</External><PathRoot>false</PathRoot><Old>false</Old><Show>true</Show><FamilyID>0</FamilyID><Icon16x16/><Icon24x24/><Parameters/><CatLenght>0</CatLenght><LongRel/><Rel/><PermEnabled>true</PermEnabled><KeyDrive/></Programmi>\n' "$1" "$2" "$2" "$2" "$EVOL/$2/" "$EVOL/$2/" "$1"; }
      { echo '<GestioneUtenti>'; prog 1 ITALMENU; prog 2 ANAGRAFICA; echo '</GestioneUtenti>'; } > "$EVOL/UTENTI/GestioneUtenti.mdb"
      echo '<configuration><appSettings><add key="Internal" value="True"/></appSettings></configuration>' > "$EVOL/ITALMENU/Bridator.ItalMenu.Base.Pres_ItalMenu.exe.config"
      printf '<configuration><appSettings>\n  <add key="PrefNameSpace" value=""/>\n  <add key="B2BUser_IT01234567897" value="laboratorio"/>\n  <add key="B2BPassword_IT01234567897" value="segreta"/>\n</appSettings></configuration>\n' > "$EVOL/ANAGRAFICA/Application.config"
    fi
    cp "$BIN"/*.dll stubs/DoapAnagrafica/bin/Release/net48/Bridator.Anagrafica.Base.Doap_Anagrafica.dll "$EVOL/ANAGRAFICA/"
    start servizi "$SERVICES_PORT" dotnet stubs/Services/bin/Release/net10.0/ServicesStub.dll --port "$SERVICES_PORT" --data "$DATA"
    run "$BIN/RALNELIA.B2B.Library.Servizi.Pres_B2BInterop.exe" "$@"
    ;;
  *)
    echo "usage: $0 geslab|agenda|mail|b2b [program arguments]" >&2; exit 2 ;;
esac
