#!/bin/sh
# Starts the desktop program under Mono. Where its database is missing, it is made from the
# shipped schema first, as the installer would.
cd "$(dirname "$0")"
db="$HOME/.config/ZALVINIA/AMSBE/amsbev2.db"
if [ ! -f "$db" ]; then
  mkdir -p "$(dirname "$db")"
  sqlite3 "$db" < Desktop/src/amsbev2.sql
fi
export MONO_IOMAP=all PATH="$PWD/stubs/explorer:$PATH"
exec mono Desktop/src/bin/Debug/net48/auto_mail_sender_birthday.exe "$@"
