#!/usr/bin/env bash
# Inicia el Calendario de Procesos sobre un PostgreSQL local (127.0.0.1): arranca el servidor si
# no corre, crea la base de datos desde el esquema si no existe, compila y abre la ventana.
set -euo pipefail
cd "$(dirname "$0")"
BD="${CALENDARIO_BD:-calendario}"

if ! pg_isready -h 127.0.0.1 -q; then
    read -r VERSION CLUSTER _ < <(pg_lsclusters -h | head -1)
    pg_ctlcluster "$VERSION" "$CLUSTER" start
    su postgres -c "psql -q -c \"ALTER USER postgres PASSWORD 'postgres'\""
fi
export PGPASSWORD=postgres
if ! psql -h 127.0.0.1 -U postgres -lqt | cut -d'|' -f1 | grep -qw "$BD"; then
    createdb -h 127.0.0.1 -U postgres "$BD"
    cat stubs/operador_texto.sql db/schema.sql | psql -h 127.0.0.1 -U postgres -d "$BD" -q -v ON_ERROR_STOP=1
fi

dotnet build src/CalendarioProcesos.vbproj -nologo -v q
CADENA="Host=127.0.0.1;Port=5432;Database=$BD;Username=postgres;Password=postgres"
if [ -z "${DISPLAY:-}" ]; then EJECUTAR="xvfb-run -a"; else EJECUTAR=""; fi
# Los calendarios de Mono solo dibujan los días con Nimbus Sans (fuentes.conf).
export FONTCONFIG_FILE="$PWD/fuentes.conf"
MONO_IOMAP=all $EJECUTAR mono src/bin/Debug/net48/CalendarioProcesos.exe "$CADENA"
