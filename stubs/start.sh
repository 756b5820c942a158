#!/usr/bin/env bash
# Starts the program with its stand-ins: the Windows sign-in (a local MIT Kerberos KDC and a
# kinit), the SQL Server Express instance SQLEXPRESS (SqlServer/), and Calc.exe and rundll32.exe
# (bin/) on the PATH, then App.exe under Mono.
# Mono resolves this machine's own name to its network interfaces, so everything runs in a
# private network namespace that has only the loopback interface: there the name resolves to
# 127.0.0.1 and no traffic leaves the machine.
# Usage: bash stubs/start.sh [command ...]   (the default command is the program itself)
set -e
here=$(cd "$(dirname "$0")" && pwd)
if [ -z "$HOUSE_NETNS" ]; then
  if [ "$(id -u)" = 0 ]; then ns="unshare -n"; else ns="unshare -rn"; fi
  exec env HOUSE_NETNS=1 $ns bash "$0" "$@"
fi
ip link set lo up
[ -f "$here/../src/bin/Debug/net48/App.exe" ] || dotnet build -v q "$here/../src/App.vbproj" >&2
[ -f "$here/SqlServer/bin/Debug/net48/SqlServer.exe" ] || dotnet build -v q "$here/SqlServer/SqlServer.vbproj" >&2
state=${HOUSE_STATE:-$HOME/.local/state/house}
mkdir -p "$state/data"
export KRB5_CONFIG="$here/krb5.conf" KRB5_KDC_PROFILE="$here/kdc.conf" KRB5CCNAME="FILE:$state/krb5cc"
user=$(id -un)
cd "$state"
if [ ! -f principal ]; then
  kdb5_util create -s -r HOUSE.LOCAL -P "$(head -c 24 /dev/urandom | base64)" > /dev/null
  kadmin.local -q "addprinc -randkey $user" > /dev/null 2>&1
  kadmin.local -q "addprinc -randkey MSSQLSvc/$(hostname):sqlexpress" > /dev/null 2>&1
  kadmin.local -q "ktadd -k user.keytab $user" > /dev/null 2>&1
fi
krb5kdc -n 2> /dev/null &
mono "$here/SqlServer/bin/Debug/net48/SqlServer.exe" "$state/data" "$here/../src/HOUSEDB.sql" > "$state/sqlserver.log" 2>&1 &
trap 'kill $(jobs -p) 2> /dev/null' EXIT
for i in $(seq 50); do
  grep -q listening "$state/sqlserver.log" && kinit -k -t user.keytab "$user" 2> /dev/null && break
  sleep 0.2
done
cd "$here/.."
export PATH="$here/bin:$PATH" MONO_IOMAP=all
[ $# -gt 0 ] || set -- mono src/bin/Debug/net48/App.exe
"$@"
