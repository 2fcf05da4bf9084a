# Settings of one running instance of the program; sourced by the other scripts.
ROOT=$(cd "$(dirname "${BASH_SOURCE[0]}")/.." && pwd)
PONTO_PORT=${PONTO_PORT:-8080}
PONTO_PGPORT=${PONTO_PGPORT:-5433}
FCGI_PORT=$((PONTO_PORT + 1000))
RUN=${PONTO_RUN:-/tmp/ponto-$PONTO_PORT}
SITE=$RUN/site
PGBIN=/usr/lib/postgresql/15/bin
export MONO_IOMAP=all
