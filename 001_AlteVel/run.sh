#!/usr/bin/env bash
# Starts 001 (AlteVel.exe): the login form, then the main window. Before that it starts the SQL
# stand-in (stubs/SqlServer) on db/VELTAFEN21DB.db, the database file 001 and 002 share (made from
# db/VELTAFEN21DB.sql and db/VELTAFEN21DB-data.sql when it does not exist yet), unless something
# already listens on 127.0.0.1:1433, and points HKCU\SOFTWARE\AlteVel at it. The code writes dates
# into SQL in the Korean short form (yyyy-MM-dd), so it runs with LANG=ko_KR.UTF-8.
# Without a DISPLAY it runs under xvfb-run. Login: admin / 1111.
set -euo pipefail
root=$(cd "$(dirname "$0")/.." && pwd)
run="$root/001_AlteVel/bin/run"
port=1433

dotnet build "$root/001_AlteVel/src/AlteVel.vbproj" -nologo -v q
mkdir -p "$run"

listening() { (exec 3<>"/dev/tcp/127.0.0.1/$port") 2>/dev/null; }
if ! listening; then
    dotnet build "$root/stubs/SqlServer/SqlServer.csproj" -c Release -nologo -v q
    db="$root/db/VELTAFEN21DB.db"
    seed=(); [ -f "$db" ] || seed=("$root/db/VELTAFEN21DB.sql" "$root/db/VELTAFEN21DB-data.sql")
    dotnet "$root/stubs/SqlServer/bin/Release/net10.0/SqlServerStandIn.dll" --port "$port" --db "$db" \
        "${seed[@]}" > "$run/sqlserver.log" 2>&1 &
    sql=$!
    trap 'kill $sql' EXIT
    for _ in $(seq 120); do listening && break; sleep 1; done
    listening || { cat "$run/sqlserver.log"; exit 1; }
fi

csharp -e 'Microsoft.Win32.Registry.SetValue(@"HKEY_CURRENT_USER\SOFTWARE\AlteVel", "DATABASEPATH", "127.0.0.1");'
csharp -e "Microsoft.Win32.Registry.SetValue(@\"HKEY_CURRENT_USER\SOFTWARE\AlteVel\", \"DATABASEPORT\", \"$port\");"

cd "$root/001_AlteVel/src/bin/Debug/net48"
export MONO_IOMAP=all LANG=ko_KR.UTF-8
if [ -n "${DISPLAY:-}" ]; then
    mono AlteVel.exe
else
    xvfb-run -a mono AlteVel.exe
fi
