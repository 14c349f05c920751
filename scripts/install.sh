#!/usr/bin/env bash
# Installs what a new machine lacks: Mono with its ASP.NET and FastCGI server, nginx, PostgreSQL
# (Debian's packages), Chromium and its driver for the browser test, and the page's browser
# libraries (npm, into site/node_modules).
set -euo pipefail
cd "$(dirname "$0")/.."
need=()
for p in mono-complete mono-fastcgi-server4 nginx postgresql chromium chromium-driver; do
  dpkg -s "$p" >/dev/null 2>&1 || need+=("$p")
done
if [ ${#need[@]} -gt 0 ]; then
  apt-get update -q
  DEBIAN_FRONTEND=noninteractive apt-get install -y -q "${need[@]}"
fi
[ -d site/node_modules/jquery ] || (cd site && npm install --no-audit --no-fund)
