#!/usr/bin/env bash
# Stand-in for the Active Directory domain that SimpleAD runs: Debian's Samba AD DC, a real Active Directory,
# provisioned for simplead.test on 127.0.0.1 and seeded with a small sample. Run as root; it can be run again.
# SIMPLEAD_AD_DIR (default /var/tmp/simplead-ad) holds the domain; the Administrator's password is below.
set -u
DIR=${SIMPLEAD_AD_DIR:-/var/tmp/simplead-ad}
PASS='SimpleAD-Adm1n'
BASE='DC=simplead,DC=test'
H=(-H "$DIR/private/sam.ldb")

grep -q ' simplead.test$' /etc/hosts || echo '127.0.0.1 simplead.test' >> /etc/hosts
# A computer of a domain reaches LDAP://RootDSE on a controller of its own; Mono takes RootDSE for a server's name.
grep -q ' RootDSE$' /etc/hosts || echo '127.0.0.1 RootDSE' >> /etc/hosts

if [ ! -f "$DIR/private/sam.ldb" ]; then
    rm -rf "$DIR" && mkdir -p "$DIR"
    samba-tool domain provision --realm=SIMPLEAD.TEST --domain=SIMPLEAD --host-name=dc --server-role=dc --dns-backend=NONE \
        --adminpass="$PASS" --targetdir="$DIR" --option="vfs objects = dfs_samba4 acl_xattr xattr_tdb" >"$DIR/provision.log" 2>&1 \
        || { cat "$DIR/provision.log"; exit 1; }
    # Anonymous reads, and userPassword sets the password (the 1 in ninth place).
    samba-tool forest directory_service dsheuristics 000000201 "${H[@]}" >/dev/null
    samba-tool dsacl set --objectdn="$BASE" --sddl="(A;CI;RPLCLORC;;;AN)" "${H[@]}" >/dev/null
    # The sample: OU Sales > London, PC1 and PC2, Ann Lee (enabled) and Bob Ray (disabled) in Sales,
    # LOCALHOST in Computers, the group Internet with Ann Lee in it.
    samba-tool ou create "OU=Sales,$BASE" "${H[@]}" >/dev/null
    samba-tool ou create "OU=London,OU=Sales,$BASE" "${H[@]}" >/dev/null
    samba-tool computer create PC1 --computerou=OU=Sales "${H[@]}" >/dev/null
    samba-tool computer create PC2 --computerou=OU=Sales "${H[@]}" >/dev/null
    samba-tool computer create LOCALHOST "${H[@]}" >/dev/null
    samba-tool user create ALee 'Ann-Passw0rd' --given-name=Ann --surname=Lee --userou=OU=Sales \
        --script-path=logon.bat --home-drive=H: --home-directory='\\DC\home\ALee' --profile-path='\\DC\profiles\ALee' \
        "${H[@]}" >/dev/null
    samba-tool user create BRay 'Bob-Passw0rd' --given-name=Bob --surname=Ray --userou=OU=Sales "${H[@]}" >/dev/null
    samba-tool user disable BRay "${H[@]}" >/dev/null
    samba-tool group add Internet "${H[@]}" >/dev/null
    samba-tool group addmembers Internet ALee "${H[@]}" >/dev/null
fi

answers() { (exec 3<>/dev/tcp/127.0.0.1/389) 2>/dev/null; }
if ! answers; then
    samba -i -M single -s "$DIR/etc/smb.conf" --option="interfaces=lo" --option="bind interfaces only=yes" \
        --option="server services=ldap" --option="ldap server require strong auth=no" \
        --option="pid directory=$DIR" >"$DIR/samba.log" 2>&1 &
    for i in $(seq 60); do
        answers && break
        sleep 1
    done
fi
answers || { echo "the stand-in domain does not answer"; tail "$DIR/samba.log"; exit 1; }
echo "simplead.test answers on 127.0.0.1 (Administrator / $PASS)"
