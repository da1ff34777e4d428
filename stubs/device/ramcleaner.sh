#!/bin/bash
# Stand-in for the device's installer: lays out a device folder the way the installer would and
# starts RAM Cleaner in it. There Mono takes each "\Windows\..." path of Form1 as a file of that
# literal name, the service stand-ins run under the bare names that Process.Start uses, and the
# registry lives in the folder, with the installer's Time setting seeded when absent.
# Usage: ramcleaner.sh [DEVICE_FOLDER] [--layout-only]
set -e
here=$(cd "$(dirname "$0")" && pwd)
root=$(cd "$here/../.." && pwd)
dir=${1:-$root/device}
mkdir -p "$dir"
cd "$dir"
for f in MemCleanStart.exe StopCleaner.exe MemCleaner.lnk; do
    cp "$here/$f" "\\Windows\\$f"
done
# the checked path and the started name are one file
ln -sf '\Windows\MemCleanStart.exe' MemCleanStart.exe
ln -sf '\Windows\StopCleaner.exe' StopCleaner.exe
export MONO_REGISTRY_PATH="$dir/registry"
settings="$MONO_REGISTRY_PATH/LocalMachine/software/apps/memorycleaner/settings"
if ! grep -qs 'name="Time"' "$settings/values.xml"; then
    mkdir -p "$settings"
    printf '<values>\n<value name="Time"\ntype="string">10</value>\n</values>\n' > "$settings/values.xml"
fi
[ "$2" = --layout-only ] && exit 0
exec mono "$root/002_SmartDeviceProject2/src/bin/Debug/net48/SmartDeviceProject2.exe"
