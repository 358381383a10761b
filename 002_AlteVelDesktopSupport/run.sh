#!/usr/bin/env bash
# Starts 002 the way its users start it: through the updater 003, which launches
# AlteVel.DesktopSupport.exe /runmain from its DesktopSupport/ folder. Before that it starts the
# SQL stand-in (stubs/SqlServer) on db/VELTAFEN21DB.db, the database file 001 and 002 share (made
# from db/VELTAFEN21DB.sql and db/VELTAFEN21DB-data.sql when it does not exist yet), unless
# something already listens on 127.0.0.1:1433, and points HKCU\SOFTWARE\AlteVel at it.
# Without a DISPLAY it runs under xvfb-run. Login: admin / 1111.
set -euo pipefail
root=$(cd "$(dirname "$0")/.." && pwd)
run="$root/002_AlteVelDesktopSupport/bin/run"
port=1433

dotnet build "$root/002_AlteVelDesktopSupport/src/AlteVelDesktopSupport.vbproj" -nologo -v q
dotnet build "$root/003_AlteVelSuppUpdater/src/AlteVelSuppUpdater.vbproj" -nologo -v q
rm -rf "$run"
mkdir -p "$run/DesktopSupport"
cp -r "$root/003_AlteVelSuppUpdater/src/bin/Debug/net48/." "$run/"
cp -r "$root/002_AlteVelDesktopSupport/src/bin/Debug/net48/." "$run/DesktopSupport/"

listening() { (exec 3<>"/dev/tcp/127.0.0.1/$port") 2>/dev/null; }
if ! listening; then
    bash "$root/stubs/SqlServer/make-cert.sh"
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

# The updater ends once it has started 002; the session lasts as long as 002 runs.
start='mono AlteVel.SuppUpdater.exe; sleep 2; while pgrep -f "$PWD/DesktopSupport/AlteVel.DesktopSupport.exe" > /dev/null; do sleep 1; done'
cd "$run"
export MONO_IOMAP=all
if [ -n "${DISPLAY:-}" ]; then
    bash -c "$start"
else
    xvfb-run -a bash -c "$start"
fi
