#!/usr/bin/env bash
# Starts what the programs and tests need on this machine; safe to run again.
#   - MariaDB (Debian's mariadb-server), database escolar loaded from db/*.sql in name order,
#     user escolar/escolar;
#   - the SQL Server stand-in (stubs/SqlServer) on 127.0.0.1:1433, log in /tmp/sqlserver-standin.log;
#   - the SMTP stand-in (stubs/Smtp) on 127.0.0.1:2525, messages as .eml files in /tmp/escolar-correo
#     (account escolar@localhost, password escolar), log in /tmp/smtp-standin.log.
#   - the directory stand-in (stubs/Directorio) on 127.0.0.1:3890, users and groups from
#     /tmp/escolar-directorio.txt (copied from stubs/Directorio/usuarios.txt when missing), log in
#     /tmp/directorio-standin.log; the sign-in stand-in stubs/InicioSesion/bin/libiniciosesion.so (gcc).
# Runs as root (MariaDB's root login by unix socket). Each service is one function below.
set -eu
cd "$(dirname "$0")/.."

escuchando() { (exec 3<>"/dev/tcp/127.0.0.1/$1") 2>/dev/null; }

espera() { # espera PUERTO NOMBRE
    for _ in $(seq 60); do escuchando "$1" && return 0; sleep 0.5; done
    echo "$2 did not start on port $1" >&2; return 1
}

mariadb_db() {
    # SQL Server's names are case-insensitive; MariaDB's table names follow this setting.
    conf=/etc/mysql/mariadb.conf.d/90-escolar.cnf
    if [ ! -f "$conf" ]; then
        printf '[mysqld]\nlower_case_table_names = 1\n' > "$conf"
        mysqladmin ping --silent >/dev/null 2>&1 && { service mariadb stop >/dev/null 2>&1 || mysqladmin shutdown; }
    fi
    if ! mysqladmin ping --silent >/dev/null 2>&1; then
        setsid service mariadb start >/dev/null 2>&1 < /dev/null || (setsid mysqld_safe >/dev/null 2>&1 &)
        for _ in $(seq 60); do mysqladmin ping --silent >/dev/null 2>&1 && break; sleep 0.5; done
    fi
    mysql -uroot <<'SQL'
DROP DATABASE IF EXISTS escolar;
CREATE DATABASE escolar CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
CREATE USER IF NOT EXISTS 'escolar'@'localhost' IDENTIFIED BY 'escolar';
CREATE USER IF NOT EXISTS 'escolar'@'127.0.0.1' IDENTIFIED BY 'escolar';
GRANT ALL ON escolar.* TO 'escolar'@'localhost';
GRANT ALL ON escolar.* TO 'escolar'@'127.0.0.1';
SQL
    for f in $(ls db/*.sql | sort); do
        mysql -uroot escolar < "$f" || { echo "loading $f failed" >&2; return 1; }
    done
}

sqlserver() {
    escuchando 1433 && return 0
    flock /tmp/escolar-build.lock dotnet build stubs/SqlServer/SqlServer.csproj -nologo -v q >/dev/null
    dll=$(ls stubs/SqlServer/bin/Debug/SqlServer.dll stubs/SqlServer/bin/Debug/net10.0/SqlServer.dll 2>/dev/null | head -1)
    setsid nohup dotnet "$dll" 1433 >> /tmp/sqlserver-standin.log 2>&1 < /dev/null &
    espera 1433 "SQL Server stand-in"
}

smtp() {
    escuchando 2525 && return 0
    flock /tmp/escolar-build.lock dotnet build stubs/Smtp/Smtp.csproj -nologo -v q >/dev/null
    setsid nohup dotnet stubs/Smtp/bin/Debug/Smtp.dll 2525 /tmp/escolar-correo escolar@localhost:escolar >> /tmp/smtp-standin.log 2>&1 < /dev/null &
    espera 2525 "SMTP stand-in"
}

directorio() {
    [ -f /tmp/escolar-directorio.txt ] || cp stubs/Directorio/usuarios.txt /tmp/escolar-directorio.txt
    mkdir -p stubs/InicioSesion/bin
    gcc -shared -fPIC -o stubs/InicioSesion/bin/libiniciosesion.so stubs/InicioSesion/iniciosesion.c
    escuchando 3890 && return 0
    flock /tmp/escolar-build.lock dotnet build stubs/Directorio/Directorio.csproj -nologo -v q >/dev/null
    setsid nohup dotnet stubs/Directorio/bin/Debug/Directorio.dll 3890 /tmp/escolar-directorio.txt >> /tmp/directorio-standin.log 2>&1 < /dev/null &
    espera 3890 "directory stand-in"
}

mariadb_db
smtp
directorio
sqlserver
