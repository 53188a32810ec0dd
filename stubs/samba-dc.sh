#!/bin/bash
# Stand-in for the Active Directory domain controller: a Samba AD DC on 127.0.0.1 (realm CORP.TEST,
# NetBIOS CORP, LDAPS 636 with a certificate for "localhost" whose CA Mono trusts) with the sample accounts.
# Usage: samba-dc.sh start RUNDIR | samba-dc.sh stop RUNDIR   (as root)
set -euo pipefail
CMD=${1:?start|stop}
RUN=$(realpath -m "${2:?RUNDIR}")
DOMAIN_SID=S-1-5-21-3623811015-3361044348-30300820
ADMIN_PW='Adm1n!Passw0rd'
PRIV_PW='Priv!Passw0rd1'
USER_PW='Start!Passw0rd1'
BASE=DC=corp,DC=test

stop() {
  if [ -f "$RUN/samba.pid" ]; then
    kill "$(cat "$RUN/samba.pid")" 2>/dev/null || true
    for _ in $(seq 50); do kill -0 "$(cat "$RUN/samba.pid")" 2>/dev/null || break; sleep 0.1; done
    rm -f "$RUN/samba.pid"
  fi
}

if [ "$CMD" = stop ]; then stop; exit 0; fi
[ "$CMD" = start ] || { echo "usage: $0 start|stop RUNDIR" >&2; exit 2; }

PKGS="samba samba-ad-dc samba-dsdb-modules samba-vfs-modules samba-ad-provision ldap-utils"
MISSING=$(for p in $PKGS; do dpkg -s "$p" >/dev/null 2>&1 || echo "$p"; done)
if [ -n "$MISSING" ]; then
  apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $MISSING >/dev/null
fi

stop
rm -rf "$RUN"
mkdir -p "$RUN/tls"

# Provision (offline, into RUNDIR only).
samba-tool domain provision --targetdir="$RUN" --realm=CORP.TEST --domain=CORP --server-role=dc \
  --dns-backend=NONE --adminpass="$ADMIN_PW" --domain-sid="$DOMAIN_SID" --host-name=dc1 \
  --host-ip=127.0.0.1 --option="interfaces=lo" --option="bind interfaces only=yes" >"$RUN/provision.log" 2>&1
CONF="$RUN/etc/smb.conf"
SAM="$RUN/private/sam.ldb"

# CA and server certificate for localhost / 127.0.0.1.
T="$RUN/tls"
openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj "/CN=CORP Test CA" \
  -keyout "$T/ca.key" -out "$T/ca.pem" 2>/dev/null
openssl req -newkey rsa:2048 -nodes -subj "/CN=localhost" -keyout "$T/key.pem" -out "$T/server.csr" 2>/dev/null
printf 'subjectAltName=DNS:localhost,DNS:%s,IP:127.0.0.1\nextendedKeyUsage=serverAuth\n' "$(hostname)" >"$T/ext.cnf"
openssl x509 -req -in "$T/server.csr" -CA "$T/ca.pem" -CAkey "$T/ca.key" -CAcreateserial -days 3650 \
  -extfile "$T/ext.cnf" -out "$T/cert.pem" 2>/dev/null
chmod 600 "$T/key.pem"
sed -i -e '/server services =/d' -e '/log file =/d' -e "/^\[global\]/a\\
\ttls enabled = yes\\
\ttls keyfile = $T/key.pem\\
\ttls certfile = $T/cert.pem\\
\ttls cafile = $T/ca.pem\\
\tpid directory = $RUN\\
\tlog file = $RUN/log.samba\\
\told password allowed period = 0\\
\tserver services = rpc, ldap, cldap, kdc, drepl, kcc, winbindd" "$CONF"
# Mono's machine store trusts this CA (earlier runs' CAs are taken out first).
grep -la "CORP Test CA" /usr/share/.mono/certs/Trust/* 2>/dev/null | xargs -r rm -f || :
rm -f /usr/share/.mono/new-certs/Trust/"$(openssl x509 -subject_hash -noout -in "$T/ca.pem")".*
cert-sync --quiet "$T/ca.pem" >/dev/null

# Policy: 3 bad passwords within a minute lock an account until an administrator unlocks it (duration 0);
# complexity stays on; no minimum password age.
samba-tool domain passwordsettings set -H "$SAM" --account-lockout-threshold=3 \
  --account-lockout-duration=0 --reset-account-lockout-after=1 --min-pwd-age=0 >/dev/null

# Sample accounts.
add() { # sam given surname office department
  samba-tool user create "$1" "$USER_PW" -H "$SAM" --given-name="$2" --surname="$3" \
    --physical-delivery-office="$4" --department="$5" >/dev/null
}
add jdoe John Doe "Head Office" IT
add asmith Alice Smith "Branch Office" Finance
add bnever Bob Never "Head Office" Sales
add cfixed Carol Fixed "Branch Office" Support
add secadmin Sam Admin "Head Office" Security
add viewer Val Viewer "Head Office" Security
samba-tool user create pradmin "$PRIV_PW" -H "$SAM" --given-name=Privileged --surname=Account >/dev/null
samba-tool group addmembers "Domain Admins" pradmin -H "$SAM" >/dev/null
samba-tool user setexpiry bnever --noexpiry -H "$SAM" >/dev/null
# "User cannot change password": deny the User-Change-Password right to Everyone and to SELF.
for who in WD PS; do
  samba-tool dsacl set -H "$SAM" --action=deny --objectdn="CN=Carol Fixed,CN=Users,$BASE" \
    --sddl="(OD;;CR;ab721a53-1e2f-11d0-9819-00aa0040529b;;$who)" >/dev/null
done

: >"$RUN/sids.txt"
for u in jdoe asmith bnever cfixed secadmin viewer pradmin; do
  echo "$u $(samba-tool user show "$u" -H "$SAM" --attributes=objectSid | sed -n 's/^objectSid: //p')" >>"$RUN/sids.txt"
done

# Start and wait for LDAPS.
samba -D -s "$CONF"
export LDAPTLS_CACERT="$T/ca.pem"
for i in $(seq 150); do
  ldapsearch -x -H ldaps://127.0.0.1:636 -s base -b "" defaultNamingContext >/dev/null 2>&1 && break
  [ "$i" = 150 ] && { echo "LDAPS did not answer; see $RUN/log.samba" >&2; exit 1; }
  sleep 0.2
done

# Lock asmith out the way it happens: wrong passwords until the threshold.
for _ in 1 2 3; do
  ldapsearch -x -H ldaps://127.0.0.1:636 -D "CORP\\asmith" -w 'Wrong!Passw0rd9' -s base -b "" >/dev/null 2>&1 || true
done
echo "Samba AD DC up: ldaps://localhost:636 (pid $(cat "$RUN/samba.pid")), SIDs in $RUN/sids.txt"
