#!/bin/sh
# Builds every part and runs the tests under Mono, with a scratch registry and an X display.
set -e
cd "$(dirname "$0")"
dotnet build HelmTools.slnx
export MONO_IOMAP=all MONO_REGISTRY_PATH="$(mktemp -d)"
xvfb-run -a mono ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe tests/bin/Debug/net48/HelmTools.Tests.dll "$@"
