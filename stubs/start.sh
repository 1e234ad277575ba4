#!/bin/bash
# Installs what the stand-ins need and starts them (see README, "Stand-ins"); safe to run again.
#  - builds the stand-in programs of stubs/ (cmd.exe, XAMPP's installer, the management application, the CNPJ service)
#  - points ftp.alvato.example, db.example and www.receitaws.com.br at 127.0.0.1 in /etc/hosts
#  - sets up MariaDB as XAMPP's MySQL (root without password over TCP, no STRICT_TRANS_TABLES) and the vendor's database
#  - builds Xampp.zip and CalmeDex.zip into stubs/out/ftp and serves them over FTP (port 21)
#  - serves the CNPJ service over HTTPS (port 443) with a self-signed certificate (kept in /etc/receitaws-stub) that this machine trusts
set -e
cd "$(dirname "$0")/.."
RAIZ=$PWD
OUT=$RAIZ/stubs/out

FALTAM=""
for Pacote in mono-complete xvfb xdotool mariadb-server python3-pyftpdlib ca-certificates-mono openssl; do
    dpkg -s $Pacote >/dev/null 2>&1 || FALTAM="$FALTAM $Pacote"
done
if [ -n "$FALTAM" ]; then
    apt-get update -qq
    DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $FALTAM >/dev/null
fi

for Projeto in cmd xampp-installer gestao-comercial receitaws; do
    dotnet build -nologo -v q "stubs/$Projeto/$Projeto.vbproj" >/dev/null
done
chmod +x stubs/cmd/bin/Debug/cmd.exe

for Nome in ftp.alvato.example db.example www.receitaws.com.br; do
    grep -q "[[:space:]]$Nome\$" /etc/hosts || echo "127.0.0.1 $Nome" >> /etc/hosts
done

aberta() { (exec 3<>"/dev/tcp/127.0.0.1/$1") 2>/dev/null; }
esperar() { for _ in $(seq 50); do aberta "$1" && return 0; sleep 0.2; done; echo "porta $1 não abriu" >&2; return 1; }

# MariaDB as XAMPP's MySQL
CONF=/etc/mysql/mariadb.conf.d/99-xampp.cnf
if ! cmp -s stubs/mariadb-xampp.cnf $CONF; then
    cp stubs/mariadb-xampp.cnf $CONF
    service mariadb stop >/dev/null 2>&1 || true
fi
aberta 3306 || service mariadb start >/dev/null
esperar 3306
mariadb -uroot -e "ALTER USER 'root'@'localhost' IDENTIFIED VIA mysql_native_password USING PASSWORD('')"
mariadb -uroot < stubs/vendor-db.sql

# Certificate of the CNPJ service: one per machine, trusted by the system and by Mono
CERT=/etc/receitaws-stub
if [ ! -f $CERT/receitaws.pfx ]; then
    mkdir -p $CERT
    openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj "/CN=www.receitaws.com.br" \
        -addext "subjectAltName=DNS:www.receitaws.com.br" -keyout $CERT/receitaws.key -out $CERT/receitaws.crt 2>/dev/null
    openssl pkcs12 -export -passout pass: -keypbe PBE-SHA1-3DES -certpbe PBE-SHA1-3DES -macalg sha1 \
        -inkey $CERT/receitaws.key -in $CERT/receitaws.crt -out $CERT/receitaws.pfx
fi
if ! cmp -s $CERT/receitaws.crt /usr/local/share/ca-certificates/receitaws-stub.crt; then
    for Antigo in /usr/share/.mono/certs/Trust/*; do
        openssl x509 -inform der -in "$Antigo" -noout -subject 2>/dev/null | grep -q receitaws && rm -f "$Antigo"
    done
    cp $CERT/receitaws.crt /usr/local/share/ca-certificates/receitaws-stub.crt
    update-ca-certificates >/dev/null 2>&1
    cert-sync --quiet /etc/ssl/certs/ca-certificates.crt >/dev/null 2>&1 || true
fi

# Zips served by the FTP stand-in
FTP=$OUT/ftp/AlvaTo/DownloadsSoftwares
ETAPA=$OUT/etapa
rm -rf "$ETAPA"
mkdir -p "$ETAPA/Xampp/Xampp" "$ETAPA/CalmeDex/CalmeDex" "$FTP/CalmeDex"
cp stubs/xampp-installer/bin/Debug/xamppx64installer.exe "$ETAPA/Xampp/Xampp/"
cp "stubs/gestao-comercial/bin/Debug/AlvaTo - Gestao Comercial.exe" "$ETAPA/CalmeDex/CalmeDex/"
cp "stubs/gestao-comercial/bin/Debug/AlvaTo - Gestao Comercial.exe" "$ETAPA/CalmeDex/InstaladorCalmeDex.exe"
cp stubs/gestao-comercial/ACBrLib.ini "$ETAPA/CalmeDex/CalmeDex/"
rm -f "$FTP/Xampp.zip" "$FTP/CalmeDex/CalmeDex.zip"
(cd "$ETAPA" && python3 -m zipfile -c "$FTP/Xampp.zip" Xampp && python3 -m zipfile -c "$FTP/CalmeDex/CalmeDex.zip" CalmeDex)

# The servers are started anew, from this checkout
pkill -f "pyftpdlib -i 127.0.0.1 -p 21" || true
pkill -f "receitaws.exe" || true
for _ in $(seq 50); do aberta 21 || aberta 443 || break; sleep 0.2; done
if ! aberta 21; then
    setsid nohup /usr/bin/python3 -m pyftpdlib -i 127.0.0.1 -p 21 -u USUARIO_FTP -P SENHA_FTP -d "$OUT/ftp" > "$OUT/ftp.log" 2>&1 < /dev/null &
fi
if ! aberta 443; then
    setsid nohup mono stubs/receitaws/bin/Debug/receitaws.exe stubs/receitaws/empresas.json $CERT/receitaws.pfx > "$OUT/receitaws.log" 2>&1 < /dev/null &
fi
esperar 21
esperar 443
