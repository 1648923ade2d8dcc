#!/bin/bash
# Starts what both programs and the tests need on this machine: the hosts line that points the
# code's database server names at this machine (never the licence server's), MariaDB, the schema
# (loaded when absent, or always with --recargar) and the SQL Server stand-in on 127.0.0.1,1435.
set -e
cd "$(dirname "${BASH_SOURCE[0]}")/.."
grep -q "servidor.example" /etc/hosts || echo "127.0.0.1 servidor.example dbserver.example" >> /etc/hosts
sh stubs/mariadb.sh
if [ "$1" = "--recargar" ] || ! mysql -uroot -e "use BDPol" 2>/dev/null; then
    bash 001_RenroRix/db/load.sh
fi
if ! (exec 3<>/dev/tcp/127.0.0.1/1435) 2>/dev/null; then
    dotnet build -c Release stubs/SqlServer -nologo -v q >/tmp/sqlserver-build.log 2>&1 || { cat /tmp/sqlserver-build.log; exit 1; }
    nohup dotnet stubs/SqlServer/bin/Release/net10.0/SqlServer.dll 1435 >/tmp/sqlserver-standin.log 2>&1 &
    for i in $(seq 60); do (exec 3<>/dev/tcp/127.0.0.1/1435) 2>/dev/null && break; sleep 1; done
fi
