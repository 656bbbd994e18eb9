#!/usr/bin/env bash
# Installs what a fresh machine lacks to build, test and start both parts (Debian's packages).
set -euo pipefail
need=(mono-devel libmono-system-windows-forms4.0-cil libmono-system-web-services4.0-cil libmono-sqlite4.0-cil libgdiplus xvfb xauth)
missing=()
for p in "${need[@]}"; do dpkg -s "$p" >/dev/null 2>&1 || missing+=("$p"); done
if [ ${#missing[@]} -gt 0 ]; then
  apt-get update
  DEBIAN_FRONTEND=noninteractive apt-get install -y --no-install-recommends "${missing[@]}"
fi
