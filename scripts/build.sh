#!/usr/bin/env bash
# Builds the solution and assembles the site folder ($RUN/site): web.config, the pages, bin/.
set -euo pipefail
source "$(dirname "$0")/env.sh"
cd "$ROOT"
dotnet build Ponto.sln -nologo -v q -clp:ErrorsOnly
# Each page's markup and the URL path it is served at.
PAGES="
stubs/signin/Login.aspx Login.aspx
Refeicoes/Refeicoes.aspx Refeicoes.aspx
RelatorioAnual/RelatorioAnual.aspx Condominios/RelatorioAnual.aspx
RelatorioAnual/rptRelatorioAnual.aspx Condominios/relatorios/rptRelatorioAnual.aspx
PontoPessoal/pontopessoal.aspx pontopessoal.aspx
PontoPessoal/rptPonto.aspx relatorios/rptPonto.aspx
rptPontoEmpPagina/rptPontoEmpPagina.aspx relatorios/rptPontoEmpPagina.aspx
rptPontoResumoMensalEmpPagina/rptPontoResumoMensalEmpPagina.aspx relatorios/rptPontoResumoMensalEmpPagina.aspx
PessoalDadosRelogio/Pessoal_DadosRelogio.aspx Pessoal_DadosRelogio.aspx
"
mkdir -p "$SITE/bin" "$SITE/Imagens"
sed "s/127.0.0.1,5433/127.0.0.1,$PONTO_PGPORT/" host/web.config > "$SITE/web.config"
echo "$PAGES" | while read -r src url; do
    [ -n "$src" ] && [ -f "$src" ] || continue
    mkdir -p "$SITE/$(dirname "$url")"
    cp "$src" "$SITE/$url"
done
# Every assembly the pages load: the output of each project of the solution but the tests.
for dir in $(dotnet sln Ponto.sln list | grep -v -i tests | grep proj | xargs -n1 dirname); do
    find "$dir/bin/Debug/net48" -maxdepth 1 \( -name "*.dll" -o -name "*.txt" \) -exec cp {} "$SITE/bin/" \;
done
# The ZK clock stand-in also in the site's base folder: Mono's CreateObject looks for a ProgId there and
# beside the calling assembly, which ASP.NET runs from a shadow copy of bin/.
cp --remove-destination stubs/zkemkeeper/bin/Debug/net48/zkemkeeper.dll stubs/zkemkeeper/RelogioZK.txt "$SITE/"
