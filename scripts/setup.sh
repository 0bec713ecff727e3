#!/bin/bash
# Installs what the program needs to build and run here (mono, Xvfb, MariaDB) when it is missing,
# then starts MariaDB and loads the schema (scripts/db.sh). Run as root.
set -e
need=()
command -v mono >/dev/null || need+=(mono-complete)
command -v xvfb-run >/dev/null || need+=(xvfb)
command -v mariadbd >/dev/null || need+=(mariadb-server)
command -v dotnet >/dev/null || { echo "the dotnet SDK is missing" >&2; exit 1; }
if [ ${#need[@]} -gt 0 ]; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq "${need[@]}" >/dev/null
fi
bash "$(dirname "$0")/db.sh"
