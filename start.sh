#!/bin/bash
# Builds the program and starts it under Mono as a user would (see README).
set -e
cd "$(dirname "$0")"
dotnet build src/App.vbproj -v q -nologo
# Install step: the seed data file where start-up looks for it, when there is none yet.
data="${XDG_CONFIG_HOME:-$HOME/.config}/ZALVINIA/AMSSE"
[ -f "$data/amsse.xml" ] || { mkdir -p "$data"; cp src/data/amsse.xml "$data/"; }
stubs/serve
# A local SMTP server on port 2525 that prints each message it receives.
if ! (echo > /dev/tcp/127.0.0.1/2525) 2>/dev/null; then
  nohup /usr/bin/python3 -u -m aiosmtpd -n -l 127.0.0.1:2525 > /tmp/amsse-smtp.log 2>&1 &
fi
# SOCKS5 and HTTP CONNECT proxies on 127.0.0.1:1080 and 127.0.0.1:8888, for Options > Proxy servers.
if ! (echo > /dev/tcp/127.0.0.1/1080) 2>/dev/null; then
  nohup microsocks -i 127.0.0.1 -p 1080 > /tmp/amsse-socks.log 2>&1 &
fi
if ! (echo > /dev/tcp/127.0.0.1/8888) 2>/dev/null; then
  printf 'Port 8888\nListen 127.0.0.1\nAllow 127.0.0.1\n' > /tmp/amsse-tinyproxy.conf
  nohup tinyproxy -d -c /tmp/amsse-tinyproxy.conf > /tmp/amsse-tinyproxy.log 2>&1 &
fi
export PATH="$PWD/stubs/bin:$PATH" MONO_IOMAP=all
if [ -n "$DISPLAY" ]; then exec mono src/bin/Debug/net48/App.exe; fi
exec xvfb-run -a -s "-screen 0 1280x1024x24" mono src/bin/Debug/net48/App.exe
