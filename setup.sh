#!/usr/bin/env bash
# Installs, from Debian's packages, what builds, runs and tests the four parts, and starts the
# print service with the PDF printer as the default printer. Run as root.
set -e
export DEBIAN_FRONTEND=noninteractive
apt-get update -qq
apt-get install -y -qq mono-complete xvfb xauth openbox gcc libx11-dev sqlite3 cups printer-driver-cups-pdf >/dev/null
