#!/bin/bash
# Installs the Debian packages that the build, the tests and the two programs need.
set -e
PKGS="mono-runtime libmono-system-windows-forms4.0-cil libmono-system-data4.0-cil libmono-system-data-datasetextensions4.0-cil
 libmono-system-configuration4.0-cil libmono-system-xml-linq4.0-cil libmono-system-runtime4.0-cil libmono-sqlite4.0-cil
 libgdiplus xvfb xauth sqlite3"
missing=$(for p in $PKGS; do dpkg-query -W -f='${Status}\n' "$p" 2>/dev/null | grep -q "ok installed" || echo "$p"; done)
if [ -n "$missing" ]; then
    SUDO=$([ "$(id -u)" = 0 ] || echo sudo)
    $SUDO apt-get update
    DEBIAN_FRONTEND=noninteractive $SUDO apt-get install -y $missing
fi
