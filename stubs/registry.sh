#!/bin/sh
# Stand-in for what Helm's and the product's installers write to the Windows registry, as the
# files of Mono's registry in $MONO_REGISTRY_PATH.
# Usage: MONO_REGISTRY_PATH=<folder> stubs/registry.sh <Helm folder> <product folder>
set -e
[ -n "$MONO_REGISTRY_PATH" ] && [ $# -eq 2 ] || { echo "usage: MONO_REGISTRY_PATH=<folder> $0 <Helm folder> <product folder>" >&2; exit 2; }
key() { # key <path under HKEY_LOCAL_MACHINE, lower case> <value name> <data>
	mkdir -p "$MONO_REGISTRY_PATH/LocalMachine/$1"
	printf '<values>\n<value name="%s" type="string">%s</value>\n</values>\n' "$2" "$3" > "$MONO_REGISTRY_PATH/LocalMachine/$1/values.xml"
}
helm=$(cd "$1" && pwd)/
product=$(cd "$2" && pwd)/
key "software/webhostautomation/helm/systemsettings" InstalLocation "$helm"
key "software/pw new media/helmtools/products" "Helm SmarterStats Password Changer" "$product"
key "software/pw new media/helm smarterstats password changer" Location "$product"
