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
