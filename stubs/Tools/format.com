#!/bin/sh
# Stand-in for Windows' format: "format X: /FS:NTFS /V:label /Q [/Y]" formats the volume with drive
# letter X of the EzImage stand-in's disks (writes the file-system name into its boot sector, sets
# its partition type and label, empties its folder) and prints format's lines after doing it.
. "$(dirname "$0")/ezdisk.sh"
vol=$1; fs=NTFS; lab=""
for a in "$@"; do case $a in /FS:*|/fs:*) fs=${a#/??:} ;; /V:*|/v:*) lab=${a#/?:} ;; esac; done
find_letter "$vol" || { echo "Invalid drive specification."; exit 4; }
echo "The type of the file system is $(kv_get "$F" "fs$S" | grep . || echo RAW)."
echo "The new file system is $(echo "$fs" | tr a-z A-Z)."
mb=$(( $(p_count "$F" "$S") / 2048 ))
echo "QuickFormatting ${mb}M"
format_volume "$F" "$S" "$fs" "$lab"
rm -rf "$D/$L:" && mkdir -p "$D/$L:"
echo "Creating file system structures."
echo "Format complete."
echo "$((mb * 1024)) KB total disk space."
