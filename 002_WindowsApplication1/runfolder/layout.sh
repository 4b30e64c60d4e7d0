#!/bin/sh
# Lays out a run folder: layout.sh DIR EXEDIR
# Copies the built program from EXEDIR and the templates beside this script into DIR, makes the
# bases (SQLite files named .accdb, the Access provider's stand-in opens them) from bases/*.sql,
# and creates the working folders. Bases already in DIR are kept.
set -e
here=$(cd "$(dirname "$0")" && pwd)
mkdir -p "$1"
run=$(cd "$1" && pwd)
cp -a "$2"/. "$run"/
for f in bp_etew.ini bpeuro.ini Config.XML; do
  sed "s#@RUN@#$run#g" "$here/$f" > "$run/$f"
done
# Spellings of the same file that the code uses.
ln -sf bpeuro.ini "$run/BPEuro.ini"
ln -sf bpeuro.ini "$run/Bpeuro.ini"
mkdir -p "$run/Donnees" "$run/key" "$run/log" "$run/trail" "$run/temp" "$run/Temp" "$run/TempSwift" \
  "$run/TempSwifnet" "$run/LogCommunication" "$run/AFB" "$run/REMISES" "$run/etebac3_bank"
[ -f "$run/SE_BPEuro.accdb" ] || sqlite3 "$run/SE_BPEuro.accdb" < "$here/bases/SE_BPEuro.sql"
for b in SE_ETEW SE_SOCW SE_LOGW SE_connexion; do
  [ -f "$run/Donnees/$b.accdb" ] || sqlite3 "$run/Donnees/$b.accdb" < "$here/bases/$b.sql"
done
ln -sf SE_ETEW.accdb "$run/Donnees/SE_etew.accdb"
ln -sf SE_SOCW.accdb "$run/Donnees/SE_socw.accdb"
install -m 755 "$here/../../stubs/SchedulerScenario/SchedulerScenario_v2.exe" "$run/"
for d in XSD xsd3 images images.resources; do
  [ -e "$here/$d" ] && cp -a "$here/$d" "$run/"
done
exit 0
