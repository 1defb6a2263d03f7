#!/usr/bin/env bash
# Installs what the build, the programs and the tests need on a fresh Debian machine of this kind (run as root).
set -e
export DEBIAN_FRONTEND=noninteractive
apt-get update -qq
apt-get install -y -qq mono-complete xvfb ffmpeg gcc iproute2 socat fonts-crosextra-carlito > /dev/null
# The licence check asks Mono for the Windows time zone "India Standard Time".
ln -sfn /usr/share/zoneinfo/Asia/Kolkata "/usr/share/zoneinfo/India Standard Time"
