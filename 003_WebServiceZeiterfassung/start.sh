#!/bin/sh
# Startet die Webanwendung auf http://127.0.0.1:8080/ : fastcgi-mono-server4 (ASP.NET-Host von Mono) hinter nginx.
# xsp4 aus Debian 12 startet mit Mono 6.8 nicht (es braucht TLS-Klassen, die Mono.Security nicht mehr enthält).
# Andere Seite und Ports: start.sh [Seitenordner [HTTP-Port [FastCGI-Port]]]
cd "$(dirname "$0")"
seite="${1:-$PWD/src}" http="${2:-8080}" fcgi="${3:-9080}"
fastcgi-mono-server4 /applications=/:"$seite" /socket=tcp:127.0.0.1:$fcgi &
sed -e "s|:8080;|:$http;|; s|:9080;|:$fcgi;|; s|root src;|root $seite;|; s|nginx.pid|nginx${2:+-$http}.pid|" host/nginx.conf > /tmp/zeiterfassung-web-$http.conf
exec nginx -p "$PWD/" -c /tmp/zeiterfassung-web-$http.conf
