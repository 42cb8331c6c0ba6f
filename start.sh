#!/bin/bash
# Starts the updater the way a calling program does: the FTP servers that the code names run on
# this machine over a sample tree, the SQL Server stand-in (instance SMART, SQL login sa/TouchPOS2025,
# Integrated Security through NTLM_USER_FILE) over a sample TouchPOS database for Ctrl+Alt+R, and the
# window opens under Xvfb on display :99 (unless DISPLAY is set; screenshot: DISPLAY=:99 import -window
# root shot.png). Stops the servers when the window closes.
# Usage: ./start.sh ["<command string>"]    SAMPLE_DIR (default /tmp/updater-sample) holds the sample.
here=$(cd "$(dirname "$0")" && pwd)
. "$here/scripts/servers.sh"
sample=${SAMPLE_DIR:-/tmp/updater-sample}
[ -f "$here/src/bin/Debug/FtpSamples.exe" ] && [ -f "$SQL_STANDIN" ] || dotnet build "$here/tests/FtpSamples.Tests.vbproj" >/dev/null
add_hosts
sample_tree "$sample"
sample_reports "$sample/reports"
sample_pos_db "$sample/sql"
pids="$(start_ftp $FTP_PRIMARY 21 "$sample/primary" ftpclient01 '<FTP_PASSWORD>')"
pids="$pids $(start_ftp $FTP_SECONDARY 23688 "$sample/secondary" ftpclient02 '<SECONDARY_FTP_PASSWORD>')"
pids="$pids $(start_ftp $FTP_REPORTS 21 "$sample/reports" YOUR_FTP_USER YOUR_FTP_PASSWORD)"
pids="$pids $(start_sql "$sample/sql")"
# Integrated Security: Mono's SqlClient signs in through gss-ntlmssp with this (made-up) Windows user.
echo "SAMPLE:posuser:pospassword" > "$sample/ntlm-user" && export NTLM_USER_FILE="$sample/ntlm-user"
if [ -z "$DISPLAY" ]; then
    Xvfb :99 -screen 0 1024x768x24 -nolisten tcp >/dev/null 2>&1 &
    pids="$pids $!" && export DISPLAY=:99
fi
trap 'kill $pids 2>/dev/null' EXIT
sleep 1
pos=$(echo "$sample/pos/SmartPOS.exe" | tr / '\\')
command=${1:-"ProgramName=SmartPOS;ProgramVersion=2025.1;ProgramBuild=0002;ProgramHotfix=0000;ProgramPath=$pos;SystemCurrentVersion=2025.1;SystemCurrentBuild=0002;SystemCurrentHotfix=0000;IsAllowedPerformUpgrade=Y;IsAllowedPerformUpdate=Y;IsAllowedPerformHotfix=Y"}
cd "$here/src/bin/Debug"
MONO_IOMAP=all mono FtpSamples.exe "$command"
