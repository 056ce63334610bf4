#!/bin/sh
# Startet die Webanwendung auf http://127.0.0.1:8080/ : fastcgi-mono-server4 (ASP.NET-Host von Mono) hinter nginx.
# xsp4 aus Debian 12 startet mit Mono 6.8 nicht (es braucht TLS-Klassen, die Mono.Security nicht mehr enthält).
cd "$(dirname "$0")"
fastcgi-mono-server4 /applications=/:"$PWD/src" /socket=tcp:127.0.0.1:9080 &
exec nginx -p "$PWD/" -c host/nginx.conf
