#!/bin/sh
# Creates the suite's databases (master.sql) and their tables (System.sql, Pass.sql, Welravia.sql) in a SQL Server
# that is already running, by sending the scripts through System.Data.SqlClient (the stand-in's "run" mode).
# Starts nothing.  Usage: database/create.sh PORT
set -e
here=$(cd "$(dirname "$0")" && pwd)
port=${1:?usage: create.sh PORT}
exe="$here/../stubs/SqlServer/bin/Debug/SqlServer.exe"; [ -f "$exe" ] || exe="$here/../stubs/SqlServer/bin/Release/SqlServer.exe"
mono "$exe" run "$port" master "$here/master.sql"
for db in System Pass Welravia; do
    mono "$exe" run "$port" "$db" "$here/$db.sql"
done
