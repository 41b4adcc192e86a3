#!/bin/sh
# Starts the "Intergrate into Helm" wizard (NorleVioHelmToolsIntergration) on the scratch server
# that stubs/scratch.sh prepares, under Xvfb where there is no display. Arguments go to the
# program, for example INSTALL /tmp/helmtools/product/pht_ssp.dll autodetect
cd "$(dirname "$0")"
. stubs/scratch.sh
wizard=NorleVioHelmToolsIntergration/src/bin/Debug/net48/NorleVioHelmToolsIntergration.exe
if [ -z "$DISPLAY" ]; then exec xvfb-run -a mono "$wizard" "$@"; fi
exec mono "$wizard" "$@"
