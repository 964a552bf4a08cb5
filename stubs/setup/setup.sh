#!/usr/bin/env bash
# Stand-in for the MelriVik setup program: it places the data folder (the database made from
# src/Data/MelriVik.sql, and earth_view.png), runs the add-on's installer class as a custom action
# (frmLocale), then registers the add-on with the Internet Explorer stand-in. See README.
set -e
root=$(cd "$(dirname "$0")/../.." && pwd)
bin="$root/src/bin/Debug/net48"
data="${XDG_CONFIG_HOME:-$HOME/.config}/DALTETEC Development Ltd/MelriVik"
mkdir -p "$data"
rm -f "$data/MelriVik.mdb"
sqlite3 "$data/MelriVik.mdb" < "$root/src/Data/MelriVik.sql"
cp "$root/src/Data/earth_view.png" "$data/"
export MONO_IOMAP=all
# installutil reads an argument that starts with / as an option, so the path is relative.
(cd "$bin" && MONO_PATH="$bin" mono /usr/lib/mono/4.5/installutil.exe MelriVik.dll)
mono "$root/stubs/IEHost/bin/Debug/net48/IEHost.exe" --register "$bin/MelriVik.dll"
