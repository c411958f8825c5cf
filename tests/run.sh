#!/usr/bin/env bash
# Builds AdmBen and runs its tests on this machine: installs what is missing, starts MariaDB, loads the schema.
set -e
cd "$(dirname "$0")/.."
need=""
command -v mono >/dev/null || need="$need mono-complete"
command -v xvfb-run >/dev/null || need="$need xvfb"
command -v xauth >/dev/null || need="$need xauth"
command -v mariadbd >/dev/null || need="$need mariadb-server"
if [ -n "$need" ]; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $need >/dev/null
fi
bash db/mariadb.sh start
export MONO_IOMAP=all LANG=C.UTF-8
xvfb-run -a dotnet test tests/AdmBen.Tests.vbproj "$@"
