#!/bin/bash
# Starts the server stand-ins in the background (update 8027, licences 8028, checkout 8029,
# SMTP 587, all on 127.0.0.1) unless they already listen, and waits until they do.
# Mail folder: $CORREO_SMTP, or /tmp/correo-smtp. Log: /tmp/servidores.log.
dir="$(cd "$(dirname "$0")" && pwd)"
escucha() { (exec 3<>/dev/tcp/127.0.0.1/8027) 2>/dev/null && (exec 3<>/dev/tcp/127.0.0.1/587) 2>/dev/null; }
# Servers already running keep the certificate they were started with: the trust store is left alone.
escucha && exit 0
bash "$dir/certificado.sh" || exit 1
out=/tmp/servidores-bin
dotnet build "$dir/Servers.vbproj" -c Release -o "$out" -v q -nologo >/tmp/servidores-build.log 2>&1 \
  || { cat /tmp/servidores-build.log; exit 1; }
OPENSSL_CONF="$dir/tls.cnf" nohup dotnet "$out/Servers.dll" "$dir" "${CORREO_SMTP:-/tmp/correo-smtp}" >/tmp/servidores.log 2>&1 &
echo $! >/tmp/servidores.pid
for i in $(seq 1 60); do escucha && exit 0; sleep 0.5; done
cat /tmp/servidores.log; exit 1
