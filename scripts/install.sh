#!/usr/bin/env bash
# Installs what this machine lacks of Debian's packages the program needs (as root).
set -euo pipefail
need=()
for package in mono-complete postgresql nginx-light mono-fastcgi-server4; do
    dpkg -s "$package" >/dev/null 2>&1 || need+=("$package")
done
if [ ${#need[@]} -gt 0 ]; then
    apt-get update -qq
    DEBIAN_FRONTEND=noninteractive apt-get install -y -qq "${need[@]}" >/dev/null
fi
