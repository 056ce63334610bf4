#!/bin/bash
# Starts the LDAP stand-in of the domain (see Ldap.vb) in the background on port 389 of every local
# address (Mono resolves the own host name, the domain here, to the machine's own address) unless
# something already listens there, and waits for the port; the PID goes to /tmp/ldap-stand-in.pid.
# Build first: dotnet build stubs/Ldap/Ldap.vbproj
d=$(cd "$(dirname "$0")" && pwd)
offen() { (exec 3<>/dev/tcp/127.0.0.1/389) 2>/dev/null; }
offen && exit 0
nohup mono "$d/bin/Debug/net48/Ldap.exe" > /tmp/ldap-stand-in.log 2>&1 &
echo $! > /tmp/ldap-stand-in.pid
for i in $(seq 50); do offen && exit 0; sleep 0.2; done
echo "LDAP-Stand-in startet nicht, siehe /tmp/ldap-stand-in.log" >&2; exit 1
