# Stand-in for a server with Helm and the product installed, for the README's commands. Sourced
# from the project's root, it prepares the scratch folder $HELMTOOLS (/tmp/helmtools) once: a copy
# of the Helm stand-in (stubs/Helm), the product folder (pht_ssp's build output), the statistics
# server's data (stubs/StatsServer/stats.xml), and the registry values that Helm's and the
# product's installers write on Windows, as the files of Mono's registry. Delete the folder for a
# fresh copy.
HELMTOOLS=${HELMTOOLS:-/tmp/helmtools}
export MONO_IOMAP=all MONO_REGISTRY_PATH="$HELMTOOLS/registry"
key() { # key <key under HKEY_LOCAL_MACHINE, in lower case> <value name> <data>
	mkdir -p "$MONO_REGISTRY_PATH/LocalMachine/$1"
	printf '<values>\n<value name="%s" type="string">%s</value>\n</values>\n' "$2" "$3" > "$MONO_REGISTRY_PATH/LocalMachine/$1/values.xml"
}
if [ ! -d "$HELMTOOLS" ]; then
	mkdir -p "$HELMTOOLS"
	cp -r stubs/Helm "$HELMTOOLS/Helm"
	cp -r PHTSSP/src/bin/Debug/net48 "$HELMTOOLS/product"
	cp stubs/StatsServer/stats.xml "$HELMTOOLS/stats.xml"
	key "software/webhostautomation/helm/systemsettings" InstalLocation "$HELMTOOLS/Helm/"
	key "software/pw new media/helmtools/products" "Helm SmarterStats Password Changer" "$HELMTOOLS/product/"
	key "software/pw new media/helm smarterstats password changer" Location "$HELMTOOLS/product/"
fi
