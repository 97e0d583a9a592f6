#!/usr/bin/env bash
# Installs the Debian packages the site needs (Mono, its FastCGI server, nginx), when missing.
set -eu
if ! command -v mono >/dev/null || ! command -v fastcgi-mono-server4 >/dev/null || ! command -v nginx >/dev/null; then
  apt-get update
  DEBIAN_FRONTEND=noninteractive apt-get install -y mono-complete mono-fastcgi-server4 nginx-light
fi
