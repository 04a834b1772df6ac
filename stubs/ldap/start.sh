#!/bin/sh
# Starts Debian's slapd on 127.0.0.1:PORT (default 3890) with the sample directory
# (sample.ldif: domain DC=sample,DC=test) in DIR (default /tmp/sysatec-ldap).
# Stop it with: kill $(cat DIR/slapd.pid)
set -e
here=$(cd "$(dirname "$0")" && pwd)
dir=${1:-/tmp/sysatec-ldap}
port=${2:-3890}
rm -rf "$dir/db"
mkdir -p "$dir/db"
sed "s#@DIR@#$dir#g" "$here/slapd.conf" > "$dir/slapd.conf"
slapadd -q -f "$dir/slapd.conf" -l "$here/sample.ldif"
slapd -f "$dir/slapd.conf" -h "ldap://127.0.0.1:$port/"
