#!/usr/bin/env bash
# Starts the stand-ins that ModuloDiContatto's servers need on this machine, points the program's
# settings at them, runs the command it is given (the program or the tests), then stops them.
# - The registration server: one data folder (STUBS_DATI/registrazioni), read over the web by
#   `python3 -m http.server` and written over FTP by `python3 -m pyftpdlib`, user "<FTP_USERNAME>"
#   with a password of its own made at each start and left in xyz.txt as the program reads it.
#   ok_geomappa and OK_GeoMappa are one folder there, as on the real server.
# - The mail server: posta.py, writing what it receives to STUBS_DATI/posta.
# Usage: stubs/servizi.sh COMMAND [ARGUMENTS...]
set -euo pipefail
qui=$(cd "$(dirname "$0")" && pwd)
export STUBS_DATI=${STUBS_DATI:-$(mktemp -d /tmp/modulodicontatto.XXXXXX)}
dati=$STUBS_DATI/registrazioni
mkdir -p "$dati/OK_GeoMappa" "$dati/RETE/UTE"
ln -sfn OK_GeoMappa "$dati/ok_geomappa"
# Two users already registered, in the form that the program writes: " date code_serial"
[ -f "$dati/OK_GeoMappa/login.txt" ] ||
  printf ' 1 dicembre 2026 ore 10,00 434849415645545441_DAFF-EA4A\r\n 2 dicembre 2026 ore 11,30 5553423132_0A1B-2C3D\r\n' > "$dati/OK_GeoMappa/login.txt"
# xyz.txt: the password's length in two digits, then its characters at positions 33, 35, ...
password=$(/usr/bin/python3 - "$dati/OK_GeoMappa/xyz.txt" <<'PY'
import secrets, string, sys
segni = string.ascii_letters + string.digits
riempi = lambda n: ''.join(secrets.choice(segni) for _ in range(n))
password = secrets.token_hex(8)
open(sys.argv[1], 'w').write('%02d' % len(password) + riempi(30) + ''.join(c + riempi(1) for c in password))
print(password)
PY
)
trap 'kill $(jobs -p) 2>/dev/null || true' EXIT
/usr/bin/python3 -m http.server 8080 --bind 127.0.0.1 --directory "$dati" >"$STUBS_DATI/web.log" 2>&1 &
/usr/bin/python3 -m pyftpdlib -i 127.0.0.1 -p 2121 -w -d "$dati" -u '<FTP_USERNAME>' -P "$password" >"$STUBS_DATI/ftp.log" 2>&1 &
/usr/bin/python3 "$qui/posta.py" "$STUBS_DATI/posta" >"$STUBS_DATI/posta.log" 2>&1 &
for porta in 8080 2121 587; do
  for _ in $(seq 100); do (echo >"/dev/tcp/127.0.0.1/$porta") 2>/dev/null && break; sleep 0.2; done
done
export REGISTRAZIONI_WEB=http://127.0.0.1:8080 REGISTRAZIONI_FTP=ftp://127.0.0.1:2121 SERVER_POSTA=localhost MONO_IOMAP=all
echo "stand-ins up; their data: $STUBS_DATI"
"$@"
