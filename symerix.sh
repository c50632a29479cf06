#!/usr/bin/env bash
# Asesoría Telefónica en esta máquina (Debian, Mono, Xvfb):
#   bash symerix.sh compilar    compila el programa, sus pruebas y los sustitutos de stubs/
#   bash symerix.sh servicios   arranca MariaDB, el sustituto de SQL Server y el servidor SMTP
#   bash symerix.sh pruebas     compila, arranca servicios propios y corre las pruebas (xunit en Mono)
#   bash symerix.sh iniciar     compila, arranca los servicios, instala y abre el programa
#   bash symerix.sh detener     detiene los servicios
set -uo pipefail
raiz=$(cd "$(dirname "$0")" && pwd)
# Los datos del programa duran entre arranques; las pruebas vacían cada tabla y llevan los suyos aparte.
if [ "${1:-}" = pruebas ]; then
    estado=${SYMERIX_PRUEBAS:-/tmp/symerix-pruebas}
else
    estado=${SYMERIX_ESTADO:-$HOME/.local/share/symerix}
fi
export SYMERIX_SQL_PASSWORD=${SYMERIX_SQL_PASSWORD:-Symerix.2026}
export SYMERIX_CORREO=$estado/correo
# %programfiles%: donde el arranque lee la versión del programa y el botón 4 busca Calc.exe.
export programfiles=$estado/ProgramFiles
programa="$programfiles/Vantora/Asesoria Telefónica"
licencia=000001
ano=2026
sqlserver="dotnet $raiz/stubs/SqlServer/bin/Debug/net10.0/SqlServer.dll"
# Configuración regional del programa y de sus pruebas: fecha corta dd-MM-yyyy (la exige el arranque)
# y punto decimal (el SQL escribe los Decimal con CStr). Mono la toma sólo de LANG.
idioma=en_IN.UTF-8

compilar() {
    dotnet build "$raiz/stubs/SqlServer/SqlServer.vbproj" -nologo -v q || return 1
    dotnet build "$raiz/stubs/Calc/Calc.vbproj" -nologo -v q || return 1
    dotnet build "$raiz/tests/SymeRix.Tests/SymeRix.Tests.vbproj" -nologo -v q || return 1
}

esperar_puerto() {
    for _ in $(seq 1 60); do
        (exec 3<>"/dev/tcp/127.0.0.1/$1") 2>/dev/null && return 0
        sleep 0.5
    done
    echo "symerix: el puerto $1 no abrió" >&2; return 1
}

# Un servicio de este estado sigue en marcha; si no, su puerto debe estar libre (no es de otro estado).
en_marcha() {
    [ -f "$estado/$1.pid" ] && kill -0 "$(cat "$estado/$1.pid")" 2>/dev/null && return 0
    if (exec 3<>"/dev/tcp/127.0.0.1/$2") 2>/dev/null; then
        echo "symerix: el puerto $2 está ocupado por otros servicios (bash symerix.sh detener)" >&2; exit 1
    fi
    return 1
}

servicios() {
    mkdir -p "$estado" "$SYMERIX_CORREO"/{new,cur,tmp}
    if ! en_marcha mariadb 3306; then
        if [ ! -d "$estado/mariadb" ]; then
            mariadb-install-db --datadir="$estado/mariadb" --user=root --auth-root-authentication-method=normal >/dev/null || return 1
        fi
        mariadbd --no-defaults --datadir="$estado/mariadb" --socket="$estado/mariadb.sock" --port=3306 \
            --bind-address=127.0.0.1 --user=root --lower-case-table-names=1 \
            --character-set-server=utf8mb4 --collation-server=utf8mb4_general_ci >"$estado/mariadb.log" 2>&1 &
        echo $! >"$estado/mariadb.pid"
        esperar_puerto 3306 || return 1
    fi
    # El esquema se carga una sola vez: su DROP DATABASE borraría los datos guardados.
    if [ ! -d "$estado/mariadb/bdseg" ]; then
        mariadb --no-defaults --socket="$estado/mariadb.sock" -u root -e \
            "CREATE USER IF NOT EXISTS 'sa'@'127.0.0.1' IDENTIFIED BY '$SYMERIX_SQL_PASSWORD'; GRANT ALL ON *.* TO 'sa'@'127.0.0.1' WITH GRANT OPTION;" || return 1
        $sqlserver --mysql 127.0.0.1:3306 -U sa -P "$SYMERIX_SQL_PASSWORD" -i "$raiz/src/BaseDatos/Esquema.sql" \
            -v Licencia=$licencia Ano=$ano || return 1
    fi
    if ! en_marcha sqlserver 1433; then
        $sqlserver --port 1433 --mysql 127.0.0.1:3306 >"$estado/sqlserver.log" 2>&1 &
        echo $! >"$estado/sqlserver.pid"
        esperar_puerto 1433 || return 1
    fi
    if ! en_marcha smtp 2525; then
        /usr/bin/python3 -m aiosmtpd -n -l 127.0.0.1:2525 -c aiosmtpd.handlers.Mailbox "$SYMERIX_CORREO" \
            >"$estado/smtp.log" 2>&1 &
        echo $! >"$estado/smtp.pid"
        esperar_puerto 2525 || return 1
    fi
}

detener() {
    for s in smtp sqlserver mariadb xvfb; do
        if [ -f "$estado/$s.pid" ]; then
            pid=$(cat "$estado/$s.pid")
            kill "$pid" 2>/dev/null
            for _ in $(seq 1 40); do kill -0 "$pid" 2>/dev/null || break; sleep 0.25; done
            rm -f "$estado/$s.pid"
        fi
    done
    return 0
}

# Lo que deja el instalador: el programa donde el arranque lee su versión (SymeRix.Exe, con su
# configuración, DLLs e Imagenes) y Calc.exe donde el botón 4 lo busca.
instalar() {
    mkdir -p "$programa" "$programfiles/Sistemas SIERRA/Asesoría Telefónica"
    cp -r "$raiz/src/bin/Debug/net48/." "$programa/" || return 1
    mv -f "$programa/SymeRix.exe" "$programa/SymeRix.Exe" && mv -f "$programa/SymeRix.exe.config" "$programa/SymeRix.Exe.config"
    cp "$raiz/stubs/Calc/bin/Debug/net48/Calc.exe" "$programfiles/Sistemas SIERRA/Asesoría Telefónica/"
}

pantalla() {
    if [ -z "${DISPLAY:-}" ]; then
        export DISPLAY=:99
        Xvfb :99 -screen 0 1280x1024x24 >/dev/null 2>&1 &
        echo $! >"$estado/xvfb.pid"
        sleep 1
    fi
}

case "${1:-}" in
    compilar) compilar ;;
    servicios) compilar && servicios ;;
    detener) detener ;;
    pruebas)
        # Servicios y datos nuevos en cada corrida, con el esquema del día; se detienen al salir.
        detener; rm -rf "$estado"; trap detener EXIT
        compilar && servicios && instalar || exit 1
        pantalla
        runner=${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48
        cd "$raiz/tests/SymeRix.Tests/bin/Debug/net48" || exit 1
        MONO_IOMAP=all LANG=$idioma timeout 1800 mono "$runner/xunit.console.exe" SymeRix.Tests.dll -parallel none \
            | grep -v "Gtk-WARNING\|fallback 'C' locale" | tee "$estado/pruebas.log"
        codigo=${PIPESTATUS[0]}
        linea=$(grep -oP 'Total: \d+, Errors: \d+, Failed: \d+' "$estado/pruebas.log" | tail -n 1)
        total=$(echo "$linea" | grep -oP 'Total: \K\d+'); fallas=$(echo "$linea" | grep -oP 'Failed: \K\d+')
        errores=$(echo "$linea" | grep -oP 'Errors: \K\d+')
        echo "$(( ${total:-0} - ${fallas:-0} )) passed, $(( ${fallas:-0} + ${errores:-0} )) failed"
        [ "$codigo" = 0 ] && [ -n "$linea" ] && [ "${fallas:-1}" = 0 ]
        ;;
    iniciar)
        compilar && servicios && instalar || exit 1
        pantalla
        cd "$programa" || exit 1
        MONO_IOMAP=all LANG=$idioma mono SymeRix.Exe
        ;;
    *) sed -n '2,7p' "$0"; exit 2 ;;
esac
