#!/usr/bin/env bash
# Install step of the recruitment-management program (idempotent; run as root).
# Debian packages, PostgreSQL started with a role and a database for the user who runs the
# program, the data folder with app.config and create.sql, and the registry keys under Mono's
# registry folder.
set -euo pipefail
cd "$(dirname "$0")"

DATA_DIR=${TELLANEX_DATA_DIR:-/var/lib/tellanex/}
RUN_USER=${SUDO_USER:-$(id -un)}
DB_NAME=tellanex_employ

packages=(mono-devel xvfb xauth fonts-ipafont-gothic postgresql)
missing=()
for package in "${packages[@]}"; do
    dpkg -s "$package" >/dev/null 2>&1 || missing+=("$package")
done
if [ ${#missing[@]} -gt 0 ]; then
    apt-get update -q
    DEBIAN_FRONTEND=noninteractive apt-get install -y -q "${missing[@]}"
fi

service postgresql start
as_postgres() { runuser -u postgres -- "$@"; }
if [ "$(as_postgres psql -tAc "SELECT 1 FROM pg_roles WHERE rolname='$RUN_USER'")" != "1" ]; then
    as_postgres createuser --superuser "$RUN_USER"
fi
if [ "$(as_postgres psql -tAc "SELECT 1 FROM pg_database WHERE datname='$DB_NAME'")" != "1" ]; then
    as_postgres createdb --owner="$RUN_USER" "$DB_NAME"
fi

# Data folder: app.config is kept once written (the connection dialog edits it); create.sql is
# run by the program on its first start, which then writes CreateTable.log.
mkdir -p "$DATA_DIR/Personal/Employ"
[ -f "$DATA_DIR/app.config" ] || cp TellaNexPersonalEmploy/data/app.config "$DATA_DIR/app.config"
cp TellaNexPersonalEmploy/data/create.sql "$DATA_DIR/create.sql"
chown -R "$RUN_USER" "$DATA_DIR"

# HKLM\SOFTWARE\TellaNex and HKLM\SOFTWARE\TellaNex\Personal\Employ, as Mono keeps them.
EXE_DIR="$(pwd)/TellaNexPersonalEmploy/src/bin/Debug/net48/"
REGISTRY=/etc/mono/registry/LocalMachine/software/tellanex
write_key() {
    local dir=$1
    shift
    mkdir -p "$dir"
    {
        echo "<values>"
        while [ $# -gt 0 ]; do
            echo "<value name=\"$1\" type=\"string\">$2</value>"
            shift 2
        done
        echo "</values>"
    } > "$dir/values.xml"
}
write_key "$REGISTRY" AppFolder "$DATA_DIR"
write_key "$REGISTRY/personal/employ" AppFolder "${DATA_DIR}Personal/Employ/" ExeFolder "$EXE_DIR"
