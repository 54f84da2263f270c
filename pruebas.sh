#!/usr/bin/env bash
# Installs what a new machine lacks (Debian's Mono and its libraries, SQLite, Xvfb, the Spanish
# locale), builds every project of Tactil.sln and runs all the tests, under Xvfb when there is no
# display.
set -euo pipefail
cd "$(dirname "$0")"
sudo=""
[ "$(id -u)" = 0 ] || sudo=sudo
$sudo apt-get update -qq
$sudo env DEBIAN_FRONTEND=noninteractive apt-get install -y -qq --no-install-recommends \
    mono-runtime mono-devel libmono-system-windows-forms4.0-cil libmono-system-data4.0-cil \
    libmono-sqlite4.0-cil libmono-system-xml-linq4.0-cil libgdiplus fonts-dejavu-core sqlite3 xvfb xauth locales >/dev/null
# The Spanish locale that the program and the tests run with (LANG=es_ES.UTF-8).
locale -a | grep -qx es_ES.utf8 || $sudo localedef -c -i es_ES -f UTF-8 es_ES.UTF-8
dotnet build Tactil.sln
cd tests/bin/Debug/net48
pantalla=()
[ -n "${DISPLAY:-}" ] || pantalla=(xvfb-run -a -s "-screen 0 1280x1024x24")
set +e
LANG=es_ES.UTF-8 MONO_IOMAP=all "${pantalla[@]}" mono xunit.console.exe Pruebas.dll -noappdomain -parallel none | tee resultado.txt
rc=${PIPESTATUS[0]}
set -e
# xunit's summary line, "Total: N, Errors: E, Failed: F, Skipped: S", as a plain closing line.
sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\), Skipped: \([0-9]*\).*/\1 \2 \3 \4/p' resultado.txt |
    while read -r total errores fallidas omitidas; do
        echo "tests: $((total - errores - fallidas - omitidas)) passed, $((errores + fallidas)) failed, $omitidas skipped"
    done
exit "$rc"
