#!/usr/bin/env bash
# ./start.sh NAME [ARGS...]: builds if needed, starts the stand-ins the program needs, creates missing catalogs,
# writes missing ini files and runs the program under mono with ARGS as its command line.
set -u
here=$PWD
cd "$(dirname "$0")"
. ./tools/env.sh
name=${1:-}; shift || true
case "$name" in
  slktoxls) proj=003_SlkToXls/src/SlkToXls.csproj; exe=SlkToXls.exe; standins=0 ;;
  dorvonor) proj=007_DorvoNor/src/DorvoNor.csproj; exe=dorvonor.exe; standins=1 ;;
  servizi) proj=004_ServiziTelematici/src/ServiziTelematici.vbproj; exe=ServiziTelematici.exe; standins=1 ;;
  aggiornamento) proj=002_AggiornamentoDordalix/src/AggiornamentoDordalix.vbproj; exe=AggiornamentoDordalix.exe; standins=1 ;;
  mirafen) proj=005_MiraFen/src/MiraFen.vbproj; exe=MiraFen.exe; standins=1 ;;
  *) echo "usage: ./start.sh slktoxls|dorvonor|servizi|aggiornamento|mirafen [ARGS...]"; exit 2 ;;
esac
if ! grep -q "$(basename "$proj")" Program.sln 2>/dev/null; then echo "$name: this part is not built yet (see README)"; exit 2; fi
out=$(dirname "$proj")/bin/Debug/net48
build_win32; [ -f "$out/$exe" ] || dotnet build Program.sln -nologo -v q || exit 1
started=()
if [ $standins = 1 ]; then
  start_standins "$PWD/.run/db"
  start_printer
  [ ${#started[@]} -gt 0 ] && echo "stand-ins started (PIDs ${started[*]}); they keep running for the next start"
  medico=${MEDICO:-100001}
  for catalog in datibase:datibase applicationdata:applicationdata DB$medico:medico; do
    [ -f ".run/db/${catalog%%:*}.db" ] || mono tools/CreateDb/bin/Debug/net48/CreateDb.exe 127.0.0.1,$SQLSERVER_PORT "${catalog%%:*}" "db/${catalog##*:}.sql" || exit 1
  done
fi
[ $standins = 0 ] && out=$PWD/$out && cd "$here" && exec mono "$out/$exe" "$@"
# settings the programs read from their own folder, pointing at the stand-ins (written only when missing)
[ -f "$out/dordalix.ini" ] || printf 'Percorso=127.0.0.1,%s\r\nTipoAccesso=Server\r\nIDSecStudio=0\r\nPercorsoDatiBase=\r\n' $SQLSERVER_PORT > "$out/dordalix.ini"
[ -f "$out/medico.ini" ] && [ -z "${MEDICO:-}" ] || printf '%s\r\n' "$medico" > "$out/medico.ini"
[ $name = mirafen ] && touch "$out/erroreriparadb.txt"
# the doctor's smart card: a self-signed certificate for the tax code MEDICO_CF, beside the connector
if [ -n "${MEDICO_CF:-}" ] && [ $name = dorvonor -o $name = servizi ] && [ ! -f "$out/pennetta/$MEDICO_CF.pfx" ]; then
  mkdir -p "$out/pennetta" .run && openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj "/CN=$MEDICO_CF" -keyout .run/key.pem -out .run/cert.pem 2>/dev/null &&
    openssl pkcs12 -export -inkey .run/key.pem -in .run/cert.pem -out "$out/pennetta/$MEDICO_CF.pfx" -passout pass: -keypbe PBE-SHA1-3DES -certpbe PBE-SHA1-3DES -macalg sha1
fi
if [ $name = aggiornamento ]; then
  mkdir -p "$out/backup" "$out/docs"
  point_mail_host
  # the vendor's HTTPS portal is reached through the stand-in, whose certificate Mono must trust
  curl -sf ${SERVICES_URL}gestionale/portale.pem -o .run/portale.pem && cert-sync --user .run/portale.pem > /dev/null
fi
if [ $name = servizi ]; then
  mkdir -p "$out/backup"
  [ -f "$out/sistserver.ini" ] || printf localhost > "$out/sistserver.ini"
  curl -sf -o "$out/Sanitelcf.cer" ${SERVICES_URL}sistemats/Sanitelcf.cer
fi
runner=(mono); [ -z "${DISPLAY:-}" ] && runner=(xvfb-run -a -s "-screen 0 1920x1080x24" mono)
cd "$out" && exec "${runner[@]}" "$exe" "$@"
