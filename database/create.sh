#!/bin/sh
# Creates the suite's databases (master.sql) and their tables (System.sql, Pass.sql, Welravia.sql, InternalBooks.sql) in a SQL Server
# that is already running, by sending the scripts through System.Data.SqlClient (the stand-in's "run" mode), then
# runs the project's own verification on them once (VerifyDatabases, under Xvfb: the verification pumps window
# messages). Starts nothing.  Usage: database/create.sh PORT
set -e
here=$(cd "$(dirname "$0")" && pwd)
port=${1:?usage: create.sh PORT}
exe="$here/../stubs/SqlServer/bin/Debug/SqlServer.exe"; [ -f "$exe" ] || exe="$here/../stubs/SqlServer/bin/Release/SqlServer.exe"
mono "$exe" run "$port" master "$here/master.sql"
for db in System Pass Welravia; do
    mono "$exe" run "$port" "$db" "$here/$db.sql"
done
mono "$exe" run "$port" System "$here/InternalBooks.sql"
# The internal books ship in InternalBooks.sql (their templates would be saved through CLS_CONF_DOC's "EXEC p_Conf_doc::: ... :::",
# a server procedure in no part, called in a form no server takes), so the verification finds them and installs their
# default rows. Should it stop, where is reported, and the setup does not fail.
work=$(mktemp -d); mkdir -p "$work/Files"
mono "$here/WriteConfig/bin/Debug/WriteConfig.exe" "127.0.0.1,$port" "$work/Config.xml"
(cd "$work" && xvfb-run -a mono "$here/VerifyDatabases/bin/Debug/VerifyDatabases.exe" Config.xml >verify.log 2>stopped.log) ||
    echo "create.sh: the project's verification stopped at: $(cat "$work/stopped.log")"
rm -rf "$work"
