#!/usr/bin/env bash
# Installs what the build, the program and the tests need on a Debian machine with the .NET SDK.
set -e
need=""
for p in mono-devel libgdiplus xvfb x11-utils fonts-noto-cjk fonts-ipafont-gothic gcc xdotool imagemagick cups printer-driver-cups-pdf poppler-utils; do
  dpkg -s "$p" >/dev/null 2>&1 || need="$need $p"
done
if [ -n "$need" ]; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $need >/dev/null
fi
