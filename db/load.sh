#!/usr/bin/env bash
# Cria (ou recria) os bancos do sistema no MariaDB local: o schema de domínio `nss` e um schema
# de dados por regional listada em nss.regionais, cada um com as tabelas de db/falcon/*.sql.
# Uso: db/load.sh   (MYSQL="mysql -uroot" por omissão; os scripts são lidos como UTF-8)
set -euo pipefail
cd "$(dirname "$0")"
MYSQL="${MYSQL:-mysql -uroot} --default-character-set=utf8mb4"
$MYSQL < nss.sql
for schema in $($MYSQL -N -e "SELECT banco FROM nss.regionais ORDER BY id"); do
  $MYSQL -e "DROP DATABASE IF EXISTS \`${schema}_audit\`; DROP DATABASE IF EXISTS \`$schema\`; CREATE DATABASE \`$schema\` CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci"
  cat falcon/*.sql | $MYSQL "$schema"
done
$MYSQL < regionais.sql
$MYSQL < test.sql
