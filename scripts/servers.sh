#!/bin/bash
# The servers the updater's code names, on this machine. Sourced by start.sh and .ci/run.
# hosts entries point each server name at its own loopback address (a setting, added once);
# each FTP server is Debian's pyftpdlib started by its own command line.
FTP_PRIMARY=127.0.0.2 FTP_SECONDARY=127.0.0.3 FTP_REPORTS=127.0.0.4

add_hosts() {
    local ip name
    for pair in "$FTP_PRIMARY ftp.primary.example" "$FTP_SECONDARY ftp.secondary.example" "$FTP_REPORTS ftp.reports.example"; do
        name=${pair#* }
        grep -q " $name\$" /etc/hosts || echo "$pair" >> /etc/hosts
    done
}

# start_ftp IP PORT DIR USER PASSWORD: starts pyftpdlib in the background, prints its PID.
start_ftp() {
    /usr/bin/python3 -m pyftpdlib -i "$1" -p "$2" -d "$3" -u "$4" -P "$5" >/dev/null 2>&1 &
    echo $!
}

# make_zip ZIP FILE...: a zip of the given files, each under its own name.
make_zip() {
    /usr/bin/python3 -c 'import sys, zipfile, os
z = zipfile.ZipFile(sys.argv[1], "w")
for f in sys.argv[2:]: z.write(f, os.path.basename(f))' "$@"
}

# sample_tree DIR: a SmartPOS 2025.1 Build 0002 program folder (DIR/pos) and the servers' trees
# (DIR/primary, DIR/secondary, DIR/reports): an update to Build 0003, Hotfix 0001 for Build 0002
# and an upgrade to 2026.1 Build 0001. The program is a small managed executable (Mono's sn.exe,
# which prints its usage and ends), so closing and restarting the target has something to run.
sample_tree() {
    local d=$1 tmp
    rm -rf "$d" && mkdir -p "$d/pos" "$d/files" "$d/reports"
    cp /usr/lib/mono/4.5/sn.exe "$d/pos/SmartPOS.exe"
    echo "SmartPOS 2025.1 Build 0002" > "$d/pos/SmartPOS.ver"
    tmp=$d/files
    for kind in "Update:SmartPOS/SmartPOS-2025.1/Build 0003:2025.1 Build 0003" \
                "Hotfix:VersionHotfix/SmartPOS/SmartPOS-2025.1/Build 0002/Hotfix 0001:2025.1 Build 0002 Hotfix 0001" \
                "Upgrade:VersionUpgrade/SmartPOS/SmartPOS-2026.1/Build 0001:2026.1 Build 0001"; do
        IFS=: read -r name path text <<< "$kind"
        mkdir -p "$d/primary/$path" "$tmp/$name"
        cp /usr/lib/mono/4.5/sn.exe "$tmp/$name/SmartPOS.exe"
        echo "SmartPOS $text" > "$tmp/$name/SmartPOS.ver"
        echo "$name $text" > "$tmp/$name/$name.txt"
        make_zip "$d/primary/$path/SmartPOS $text.zip" "$tmp/$name/SmartPOS.exe" "$tmp/$name/SmartPOS.ver" "$tmp/$name/$name.txt"
    done
    cp -r "$d/primary" "$d/secondary"
}

# The SQL Server stand-in (stubs/SqlServerStandIn) for the report dialog (Ctrl+Alt+R): instance SMART,
# so the code's ".\Smart" finds it through UDP 127.0.0.1:1434, and the one SQL login it accepts.
SQL_PORT=14330 SQL_USER=sa SQL_PASSWORD=TouchPOS2025
SQL_STANDIN=$(cd "$(dirname "${BASH_SOURCE[0]}")/.." && pwd)/stubs/SqlServerStandIn/bin/Debug/net48/SqlServerStandIn.exe

# start_sql DATADIR: starts the stand-in in the background over DATADIR/<database>.db, prints its PID.
start_sql() {
    mono "$SQL_STANDIN" --dir "$1" --port $SQL_PORT --instance SMART --user $SQL_USER --password $SQL_PASSWORD >/dev/null 2>&1 &
    echo $!
}

# sample_pos_db DIR: the TouchPOS database (DIR/TouchPOS.db, SQLite as the stand-in keeps it): SysParam
# says 2025.1 Build 0003; ReportFormat and ReportDeployLog show what a deployed report script changed.
sample_pos_db() {
    mkdir -p "$1" && rm -f "$1/TouchPOS.db"
    sqlite3 "$1/TouchPOS.db" ".parameter set @version '2025.1 Build 0003'" ".parameter set @compatible '2025.1 Build 0001'" \
        ".parameter set @sales DailySales" ".parameter set @receipt Receipt" ".parameter set @format Standard" \
        "CREATE TABLE SysParam (ParamValue NVARCHAR(50), ClientSocketCompatibleVersion NVARCHAR(50));
INSERT INTO SysParam VALUES (@version, @compatible);
CREATE TABLE ReportFormat (ReportName NVARCHAR(50), FormatName NVARCHAR(50));
INSERT INTO ReportFormat VALUES (@sales, @format), (@receipt, @format);
CREATE TABLE ReportDeployLog (ReportName NVARCHAR(50), FormatName NVARCHAR(50), DeployedOn DATETIME);"
}

# sample_reports DIR: report formats for TouchPOS 2025.1 under DIR/POSReportFormat (the report server's
# tree). DailySales/Classic deploys; DailySales/Detailed needs Build 0009 (refused); Receipt/Compact's
# script fails on its second batch (a table the database lacks).
sample_reports() {
    local base=$1/POSReportFormat/TouchPOS/2025.1 entry report format build bad dir
    for entry in "DailySales:Classic:0003:" "DailySales:Detailed:0009:" "Receipt:Compact:0002:ReceiptLayout"; do
        IFS=: read -r report format build bad <<< "$entry"
        dir=$base/$report/$format && mkdir -p "$dir"
        echo "<StiSerializer application=\"StiReport\"><ReportName>$report ($format)</ReportName></StiSerializer>" > "$dir/$report.MRT"
        echo "{\\rtf1\\ansi {\\b $report - $format}\\par Sample report format for TouchPOS 2025.1 Build $build.\\par}" > "$dir/$report.RTF"
        printf '2025.1 Build %s\n' "$build" > "$dir/$report.CONTROL"
        printf "UPDATE ReportFormat SET FormatName = '%s' WHERE ReportName = '%s';\nGO\nINSERT INTO %s (ReportName, FormatName, DeployedOn) VALUES ('%s', '%s', GETDATE());\nGO\n" \
            "$format" "$report" "${bad:-ReportDeployLog}" "$report" "$format" > "$dir/$report.SQL"
    done
}
