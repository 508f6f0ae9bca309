#!/usr/bin/env bash
# Builds the program, creates its database from the shipped schema and start rows when it is
# missing, and starts Selvitix.exe under Mono (on Xvfb when no display is set).
# The database: MariaDB on 127.0.0.1:3306, user root_admin / secret (as .ci/run sets it up).
set -euo pipefail
cd "$(dirname "$0")"
# The program wants a dd/MM/yyyy date and a comma decimal (it ends at the start otherwise).
export LANG=es_ES.UTF-8
export MONO_IOMAP=all LD_LIBRARY_PATH="$PWD/stubs/lib${LD_LIBRARY_PATH:+:$LD_LIBRARY_PATH}"
# The native stand-ins of the fiscal printers' DLLs (Mono loads lib<name>.so for <name>.dll).
mkdir -p stubs/lib
for c in stubs/*/*.c; do gcc -shared -fPIC -o "stubs/lib/lib$(basename "$c" .c).so" "$c"; done
dotnet build Selvitix/Selvitix.vbproj -nologo -clp:ErrorsOnly
out=Selvitix/bin/Debug/net48
db="mysql -uroot_admin -psecret -h127.0.0.1"
if ! $db -e "use dordabex_dbase" 2>/dev/null; then
  $db -e "create database dordabex_dbase character set utf8mb4"
  $db dordabex_dbase < $out/Database/selvitix.sql
  $db dordabex_dbase < $out/Database/seed.sql
fi
# The backup runs mysqldump.exe, the restore MySql.exe, from the configuration's MySQL folder (PATH3, <exe folder>/MySQL/).
mkdir -p $out/MySQL && ln -sf /usr/bin/mysqldump $out/MySQL/mysqldump.exe && ln -sf /usr/bin/mysql $out/MySQL/MySql.exe
cd $out
if [ -n "${DISPLAY:-}" ]; then exec mono Selvitix.exe; else exec xvfb-run -a -s "-screen 0 1280x1024x24" mono Selvitix.exe; fi
