#!/bin/bash
# Installs what the program and its tests need, sets up the stand-in printer, builds, and runs the
# tests under Xvfb. Run as root from anywhere in the checkout.
set -e
cd "$(dirname "$0")/.."
need="mono-runtime libmono-system-windows-forms4.0-cil mono-devel xvfb xauth fonts-wqy-zenhei cups printer-driver-cups-pdf poppler-utils"
if ! dpkg -s $need >/dev/null 2>&1; then
  apt-get update
  DEBIAN_FRONTEND=noninteractive apt-get install -y $need
fi
sh stubs/printer.sh
dotnet build tests/Tests.vbproj
xvfb-run -a mono "${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" tests/bin/Debug/net48/Tests.dll -parallel none
