#!/bin/sh
# Starts or stops the service under mono-service, laid out as an installer would:
#   Service/start-service.sh start|stop [folder of amsbe_service.exe]
# path.ini beside the exe: data = the folder of the desktop program's amsbev2.db, settings = the folder
# that holds ZaldaNor_Software\auto_mail_sender_birthday.exe_Url_<hash>\ (Mono's user.config, no version
# folder); a 14.0.52.0\user.config link there lets Service.vb's search find it.
dir=$(cd "${2:-$(dirname "$0")/src/bin/Debug/net48}" && pwd)
lock="$dir/amsbe_service.lock"
# stop: TERM runs OnStop; Mono then waits for the worker threads, whose On Error Resume Next swallows
# Thread.Abort, so the process is ended after it.
if [ "$1" = stop ]; then p=$(cat "$lock"); kill "$p"; sleep 3; kill -9 "$p" 2>/dev/null; exit 0; fi
settings="${XDG_DATA_HOME:-$HOME/.local/share}"
printf '[Path]\ndata=%s\nsettings=%s\n' "${XDG_CONFIG_HOME:-$HOME/.config}/ZALVINIA/AMSBE" "$settings" > "$dir/path.ini"
for d in "$settings"/ZaldaNor_Software/auto_mail_sender_birthday.exe_Url_*/; do
  [ -f "$d/user.config" ] && mkdir -p "$d/14.0.52.0" && ln -sf ../user.config "$d/14.0.52.0/user.config"
done
MONO_IOMAP=all mono-service -l:"$lock" -d:"$dir" "$dir/amsbe_service.exe"
