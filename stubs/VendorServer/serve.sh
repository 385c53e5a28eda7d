#!/bin/bash
# Starts the vendor stand-ins that fzsale.exe reaches at its built-in addresses (the hosts file points the
# vendor host names at this machine, see .ci/run): the web stand-in vendor_server.py on http 80 and https
# 443 (its certificate: tls_setup.sh, run here first) and the FTP update server update_ftp.py on 21
# with the built-in FTP login. Needs root. Runs until stopped (Ctrl+C or kill), then stops both.
#   stubs/VendorServer/serve.sh [DIR]     (DIR: /tmp/fzsale_vendor if none)
# DIR/log.txt receives the web requests (answers: DIR/<page>.txt, see vendor_server.py); the update reads
# DIR/ftp/httpdocs/progam/, where an update_fx.txt naming the current version 1.0.0.0 is put if none is.
set -e
HERE=$(cd "$(dirname "$0")" && pwd)
DIR=${1:-/tmp/fzsale_vendor}
mkdir -p "$DIR/ftp/httpdocs/progam"
[ -e "$DIR/ftp/httpdocs/progam/update_fx.txt" ] || printf '新版本=1.0.0.0\r\n升级包=fzsale_setup.exe\r\n' > "$DIR/ftp/httpdocs/progam/update_fx.txt"
sh "$HERE/tls_setup.sh"
/usr/bin/python3 "$HERE/vendor_server.py" "$DIR/log.txt" 80 --https 443 &
WEB=$!
/usr/bin/python3 "$HERE/update_ftp.py" "$DIR/ftp" demo_ftp_user FTP_PASSWORD_PLACEHOLDER 21 &
FTP=$!
trap 'kill $WEB $FTP 2>/dev/null' EXIT
trap 'exit 0' INT TERM
wait -n
