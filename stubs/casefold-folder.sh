#!/usr/bin/env bash
# Stand-in for a Windows disk: the program looks for one output file under names that differ in
# letter case, which only a case-insensitive volume serves. This makes a small FAT image, mounts it
# with fusefat at MOUNT_DIR and copies the files of SOURCE_DIR (if given) into it. It also makes
# MOUNT_DIR/tmp: Mono matches file names without case only when TMPDIR is on such a volume, which
# the Visual Basic runtime's file functions need.
# Usage: stubs/casefold-folder.sh MOUNT_DIR [SOURCE_DIR]    then run with TMPDIR=MOUNT_DIR/tmp
# Unmount: fusermount -u MOUNT_DIR
set -euo pipefail
mount_dir=$1
image="${mount_dir%/}.img"
mkdir -p "$mount_dir"
if mountpoint -q "$mount_dir"; then fusermount -u "$mount_dir"; fi
rm -f "$image"
truncate -s 16M "$image"
mkfs.vfat "$image" >/dev/null
fusefat -o rw+ "$image" "$mount_dir" >/dev/null 2>&1
mkdir "$mount_dir/tmp"
if [ $# -gt 1 ]; then cp "$2"/* "$mount_dir"/; fi
