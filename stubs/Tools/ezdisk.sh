# Shared by the Windows tool stand-ins in this folder (sourced, not run). The disks are the EzImage
# stand-in's: image files *.img in $EZIMAGE_DISKS, disk N the N-th by name, partitions in the MBR of
# each file, drive letters and volume labels in "<image>.info" (letterN=X, labelN=..., fsN=...,
# N = MBR slot), and a lettered volume's files in the folder "$EZIMAGE_DISKS/X:".
D=${EZIMAGE_DISKS:?EZIMAGE_DISKS names the folder of disk images}

disk_file() { ls "$D" | grep -i '\.img$' | sort | sed -n "$(($1 + 1))p" | sed "s|^|$D/|"; }
disk_count() { ls "$D" | grep -ci '\.img$'; }
disk_mb() { echo $(( $(stat -c %s "$1") / 1048576 )); }

# u32 at byte offset $2 of file $1 (little-endian); u8 likewise.
u32() { od -An -tu4 -j "$2" -N4 "$1" | tr -d ' '; }
u8() { od -An -tu1 -j "$2" -N1 "$1" | tr -d ' '; }
# write the 32-bit value $3 (or the byte with $4=1) at offset $2 of file $1
put() {
    v=$3; n=4; [ "$4" = 1 ] && n=1; s=""
    i=0; while [ $i -lt $n ]; do s="$s\\$(printf %03o $((v & 255)))"; v=$((v >> 8)); i=$((i + 1)); done
    printf "$s" | dd of="$1" bs=1 seek="$2" conv=notrunc status=none
}
has_mbr() { [ "$(u8 "$1" 510)" = 85 ] && [ "$(u8 "$1" 511)" = 170 ]; }
new_mbr() {   # empty partition table with a disk signature
    dd if=/dev/zero of="$1" bs=446 count=1 seek=0 conv=notrunc status=none
    dd if=/dev/zero of="$1" bs=1 count=64 seek=446 conv=notrunc status=none
    put "$1" 440 $(( ($(date +%s) ^ $$) & 0x7fffffff )); put "$1" 510 85 1; put "$1" 511 170 1
}
# slot fields: type, start sector, sector count
p_type() { u8 "$1" $((446 + 16 * ($2 - 1) + 4)); }
p_start() { u32 "$1" $((446 + 16 * ($2 - 1) + 8)); }
p_count() { u32 "$1" $((446 + 16 * ($2 - 1) + 12)); }
set_part() { o=$((446 + 16 * ($2 - 1))); put "$1" $((o + 4)) "$3" 1; put "$1" $((o + 8)) "$4"; put "$1" $((o + 12)) "$5"; }

kv_get() { [ -f "$1.info" ] && sed -n "s/^$2=//p" "$1.info" | tail -n 1; }
kv_set() { touch "$1.info"; sed -i "/^$2=/d" "$1.info"; [ -n "$3" ] && echo "$2=$3" >> "$1.info"; true; }

# find_letter X: sets F (image) and S (slot) of the volume with drive letter X
find_letter() {
    L=$(echo "$1" | cut -c1 | tr a-z A-Z); F=""; S=""
    for f in "$D"/*.img "$D"/*.IMG; do
        [ -f "$f.info" ] || continue
        s=$(sed -n "s/^letter\([1-4]\)=$L\$/\1/p" "$f.info" | head -n 1)
        [ -n "$s" ] && { F=$f; S=$s; return 0; }
    done
    return 1
}
# format_volume F S FS LABEL: writes the file-system name into the volume's boot sector, sets the
# MBR type and keeps the label
format_volume() {
    case $(echo "$3" | tr a-z A-Z) in FAT32) t=12 ;; FAT) t=6 ;; *) t=7 ;; esac
    st=$(p_start "$1" "$2")
    dd if=/dev/zero of="$1" bs=512 count=1 seek="$st" conv=notrunc status=none
    printf '\353\122\220%-8s' "$(echo "$3" | tr a-z A-Z)" | dd of="$1" bs=1 seek=$((st * 512)) conv=notrunc status=none
    put "$1" $((st * 512 + 510)) 85 1; put "$1" $((st * 512 + 511)) 170 1
    put "$1" $((446 + 16 * ($2 - 1) + 4)) $t 1
    kv_set "$1" "fs$2" "$(echo "$3" | tr a-z A-Z)"; kv_set "$1" "label$2" "$4"
}
