#!/bin/sh
# A CAS policy for a run under Mono that leaves the machine's configuration alone: in folder $1 (or a
# new temporary one) a copy of Mono's config folder for MONO_CFG_DIR and a home folder for HOME, each
# policy level (Enterprise, Machine, User) holding security.config beside this script. Mono's default
# levels hold PrintingPermission, whose ToXml gives Nothing on Mono, so SavePolicy fails on them.
# Prints the exports for the run: eval "$(sh cas-umgebung.sh)"
set -e
ordner=${1:-$(mktemp -d)}
mkdir -p "$ordner/home/.config/mono"
cp -r /etc/mono "$ordner/mono"
for datei in "$ordner/mono/4.5/enterprisesec.config" "$ordner/mono/4.5/security.config" "$ordner/home/.config/mono/security.config"; do
  cp "$(dirname "$0")/security.config" "$datei"
done
echo "export MONO_CFG_DIR=$ordner HOME=$ordner/home"
