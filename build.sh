#!/bin/bash
# Installs what AP011 needs (Debian's Mono, Xvfb, PostgreSQL, a CJK font) and builds it:
# bin/EXE/AP011.exe, with bin/DAT/IDPARAM.INI and bin/LOG beside it.
set -e
cd "$(dirname "$0")"
PKGS="mono-runtime mono-devel libmono-system-windows-forms4.0-cil xvfb xauth fonts-wqy-zenhei postgresql"
if ! dpkg -s $PKGS >/dev/null 2>&1; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq --no-install-recommends $PKGS >/dev/null
fi
dotnet build src/AP011.vbproj -nologo -v q -clp:ErrorsOnly
