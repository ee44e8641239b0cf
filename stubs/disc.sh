#!/usr/bin/env bash
# Stand-in for the game's disc in a CD drive: a sample disc of made-up small files in a FAT image,
# mounted read-only with fusefat so that Mono lists the mount point as a drive and finds names
# without regard to case, as Windows does.
#   disc.sh mount MOUNTPOINT [LAST]  builds the disc with BASE and CD1 to CD<LAST> (default 4) and mounts it
#   disc.sh umount MOUNTPOINT        unmounts it and removes its image
set -eu
action=$1 mnt=${2%/} last=${3:-4}
image="$mnt.img"
if [ "$action" = umount ]; then
  fusermount -u "$mnt"
  rm -f "$image"
  rmdir "$mnt"
  exit 0
fi
files=$(mktemp -d)
trap 'rm -rf "$files"' EXIT
put() { # put FOLDER NAME: a small file whose text names it, dated as on a pressed disc
  printf 'Sample disc file %s\\%s\r\n' "$1" "$2" > "$files/$2"
  touch -d '1997-11-14 12:00:00' "$files/$2"
  mcopy -m -o -i "$image" "$files/$2" "::$1/$2"
}
rm -f "$image"
mkfs.vfat -C "$image" 1024 > /dev/null
mmd -i "$image" ::BASE
put BASE BLADE.EXE
put BASE BLADE.INI
put BASE STARTUP.MIX
mmd -i "$image" ::CD1
put CD1 CDFRAMES.DAT
put CD1 STARTUP.MIX
for n in 2 3 4; do
  [ "$n" -le "$last" ] || break
  mmd -i "$image" "::CD$n"
  case $n in 2) put CD2 2.TLK;; 3) put CD3 3.TLK;; 4) put CD4 OUTTAKE4.MIX;; esac
done
mkdir -p "$mnt"
fusefat -o ro "$image" "$mnt" > /dev/null 2>&1
