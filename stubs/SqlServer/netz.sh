#!/bin/sh
# Runs a command as the SQL Server stand-in's clients need it: in a mount namespace of its own whose
# /etc/hosts maps the servers the code names (dbhost.example, dbserver.example) to 127.0.0.1 (the
# machine's file stays as it is), and with an NTLM user file so that GSSAPI (Debian's gss-ntlmssp)
# can send integrated logins, which the stand-in accepts.
set -e
ordner=$(mktemp -d)
{ cat /etc/hosts; echo "127.0.0.1 dbhost.example dbserver.example"; } > "$ordner/hosts"
echo "$(hostname):$(id -un):stand-in" > "$ordner/ntlm.users"
export NTLM_USER_FILE="$ordner/ntlm.users"
exec unshare -m sh -c 'mount --bind "$0" /etc/hosts && exec "$@"' "$ordner/hosts" "$@"
