#!/bin/sh
# Stand-in for the RBS server installation that MideRia and EscrowCheck read. Usage: layout.sh DIR
# Lays out (afresh) under DIR:
#   registry/   Mono registry (MONO_REGISTRY_PATH=DIR/registry): HKLM REG_UTILITY, REG_INSTALL and
#               REG_SETTINGS of frmUtility.vb, written as Mono's values.xml files
#   odbc.ini    (ODBCINI) DSN "RBSServer" -> server/rbsserver.db (SQLite ODBC driver "SQLite3" of odbcinst.ini), made from server.sql
#   dist/       client distribution folder (DBPath): backup.mdb from backup.sql, rbackup.reg,
#               rbackup.ini, clsetup.ini, rcap.ini, printcap.ini, keycap.ini, rblabel.ini, setup.iss,
#               userlicense.txt, icons, bitmaps, helpdesk files, placeholder client programs
#   Web/OnlineInstaller/Backup.mdb  the online installer's copy of the catalog (beside dist)
#   program/FileExt.ini   ProgramFolder: the known file types, ".ext<TAB>description" a line
#   ftproot/    FTPUsers root folders (alice, bob; carol-removed is left missing on purpose)
#   exedir/     what belongs beside MideRia.exe (start.sh links it there): helpdesk/
# The text files are placeholders in the plainest form their readers and writers use.
set -eu
[ $# -eq 1 ] || { echo "usage: $0 DIR" >&2; exit 2; }
HERE=$(cd "$(dirname "$0")" && pwd)
mkdir -p "$1"
DIR=$(cd "$1" && pwd)
DIST=$DIR/dist
command -v convert >/dev/null || { echo "layout.sh: ImageMagick 'convert' is needed for the icons and bitmaps" >&2; exit 1; }

rm -rf "$DIR/registry" "$DIST" "$DIR/Web" "$DIR/program" "$DIR/server" "$DIR/ftproot" "$DIR/exedir"
mkdir -p "$DIST" "$DIR/Web/OnlineInstaller" "$DIR/program" "$DIR/server" \
         "$DIR/ftproot/alice" "$DIR/ftproot/bob" "$DIR/exedir/helpdesk"

# Databases
sqlite3 "$DIST/backup.mdb" < "$HERE/backup.sql"
cp "$DIST/backup.mdb" "$DIR/Web/OnlineInstaller/Backup.mdb"
root=$(printf '%s' "$DIR" | sed -e "s/'/''/g" -e 's/[&|\\]/\\&/g')
sed "s|@ROOT@|$root|g" "$HERE/server.sql" | sqlite3 "$DIR/server/rbsserver.db"
cat > "$DIR/odbc.ini" <<EOF
[RBSServer]
Description=RBS server database (stand-in)
Driver=SQLite3
Database=$DIR/server/rbsserver.db
EOF

# Registry: one values.xml per key, in the folder Mono uses for it (key names lower-cased).
xmlesc() { printf '%s' "$1" | sed -e 's/&/\&amp;/g' -e 's/</\&lt;/g' -e 's/>/\&gt;/g' -e 's/"/\&quot;/g'; }
regkey() { # regkey 'Software\...' name value [name value ...]
  d="$DIR/registry/LocalMachine/$(printf '%s' "$1" | tr '\\' '/' | tr 'A-Z' 'a-z')"; shift
  mkdir -p "$d"
  { echo "<values>"
    while [ $# -gt 1 ]; do
      printf '<value name="%s"\ntype="string">%s</value>\n' "$1" "$(xmlesc "$2")"; shift 2
    done
    echo "</values>"; } > "$d/values.xml"
}
regkey 'Software\FennoVik, Inc.\LANREROServer\Utility' DBPath "$DIST" chklocator False Editions 111
regkey 'Software\FennoVik, Inc.\Install' Port 2121 Locator rbs-demo
regkey 'Software\FennoVik, Inc.\LANREROServer\Settings' DBName "$DIR/server/rbsserver.db" \
  DSName RBSServer DBUser rbsadmin DBPass rbspass DBType 0 ProgramFolder "$DIR/program" LocalIP 127.0.0.1

# Distribution folder text files
cat > "$DIST/rbackup.reg" <<'EOF'
REGEDIT4

[HKEY_LOCAL_MACHINE\SOFTWARE\FennoVik, Inc.\Remote Backup\Settings]
"PType"="0"
"VerifyEach"="True"
"Priority"="2"
"LogLevel"="0"
"QuietMode"="False"
"StealthMode"="False"
"SaveCat"="True"
"SkipHidden"="False"
"SkipSystem"="True"
"SkipReadOnly"="False"
"SkipTemporary"="True"
"QueueLimit"="250"
"SubfolderLimit"="5000"
"Timeout"="60"
"StoreNameChars"="0"
"RetainLogs"="3"
"ShowSchedule"="False"
"BitBackupFolderLimit"="10000"
"BitMaxMemoryUsage"="16"
"BitSpeedLevel"="4"
"SkipTempFiles"="True"
"AdvancedMode"="False"
"InstallService"="NO"
"InstallOFA"="ASK"
"EnableVSS"="True"
"OverrideAS"="False"
"PromptTemp"="False"
"PromptBit"="False"
"MaxFileSizeLimit"="0"
"FreeSpaceThreshold"="300"
"PauseMode"="False"
"WriteEventLogs"="False"
"LocalTransfer"="False"
"Culture"="English US"
EOF
printf '[configuration]\nAccountType=0\n\n[Schedule]\nCompLevel=6\n\n[Exclusions]\nWildcardFiles=~*\n' > "$DIST/rbackup.ini"
printf '[root]\nPType=0\n' > "$DIST/clsetup.ini"
echo "Remote Backup" > "$DIST/rcap.ini"
echo "Remote Backup Report" > "$DIST/printcap.ini"
echo "Remote Backup Key" > "$DIST/keycap.ini"
printf '[PromptText]\nFormCaption=Remote Backup Setup\nTemp=Folder for temporary files\nBit=Folder for block-level reference files\n' > "$DIST/rblabel.ini"
printf '[InstallShield Silent]\nVersion=v7.00\nFile=Response File\n' > "$DIST/setup.iss"
echo "Supplemental Service and License Agreement (placeholder text)." > "$DIST/userlicense.txt"
echo "Help desk: call 555-0100 or write to helpdesk@example.com." > "$DIST/helpdesk.txt"
for f in rbclient.exe rbackup.exe setup.exe; do echo "placeholder for the RBS client program $f" > "$DIST/$f"; done

# Icons (rbicon 32x32, rbicon1/3/4 16x16 as CheckIcon wants) and bitmaps
convert -size 32x32 xc:'#1f6fb2' -fill white -draw 'rectangle 8,8 23,23' "$DIST/rbicon.ico"
for f in rbicon1 rbicon3 rbicon4; do convert -size 16x16 xc:'#1f6fb2' "$DIST/$f.ico"; done
for f in icon1 icon2; do convert -size 32x32 xc:'#2e8b57' "$DIST/$f.ico"; done
for f in rbsplash rbabout logo background; do
  convert -size 120x60 xc:'#1f6fb2' -fill white -draw 'rectangle 10,10 110,50' -type Palette "BMP3:$DIST/$f.bmp"
done

# ProgramFolder
printf '.doc\tWord Document\n.dot\tWord Document\n.xls\tExcel Worksheet\n.ppt\tPowerPoint Presentation\n.pdf\tPDF Document\n.txt\tText Document\n.jpg\tJPEG Image\n.tmp\tTemporary File\n.pst\tOutlook Data File\n' > "$DIR/program/FileExt.ini"
echo "laid out the stand-in RBS server installation in $DIR"
