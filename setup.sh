#!/usr/bin/env bash
# Installs what the game needs to build, run and be tested here (Debian, as root), then starts the
# Xvfb screen :99 and the CUPS printer with a cups-pdf queue as the default. Safe to run again.
set -e
need=()
for p in mono-complete xvfb cups printer-driver-cups-pdf xdg-utils; do
  dpkg -s "$p" >/dev/null 2>&1 || need+=("$p")
done
if [ ${#need[@]} -gt 0 ]; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq --no-install-recommends "${need[@]}" >/dev/null
fi
if ! kill -0 $(cat /tmp/.X99-lock 2>/dev/null) 2>/dev/null; then
  setsid Xvfb :99 -screen 0 1024x768x24 </dev/null >/dev/null 2>&1 &
  for _ in $(seq 50); do [ -e /tmp/.X11-unix/X99 ] && break; sleep 0.1; done
fi
running() { lpstat -r 2>/dev/null | grep -q "scheduler is running"; }
running || cupsd </dev/null >/dev/null 2>&1
for _ in $(seq 50); do running && break; sleep 0.1; done
if ! lpstat -p PDF >/dev/null 2>&1; then
  lpadmin -p PDF -E -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_noopt.ppd
  lpadmin -d PDF
fi
