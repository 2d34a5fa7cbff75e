#!/usr/bin/env bash
# Sourced by test.sh and start.sh: installs what building and running the program need on a fresh
# machine, and starts a printer when none runs. Mono's printing needs one, because MainForm_Load
# reads PrintDocument1's margins: CUPS with the cups-pdf queue "PDF" stands in for a real printer.
need=""
command -v mono >/dev/null || need="$need mono-complete"
command -v Xvfb >/dev/null || need="$need xvfb"
command -v cupsd >/dev/null || need="$need cups"
[ -e /usr/lib/cups/backend/cups-pdf ] || need="$need printer-driver-cups-pdf"
if [ -n "$need" ]; then
    apt-get update -q && DEBIAN_FRONTEND=noninteractive apt-get install -y -q $need || exit 1
fi
if ! lpstat -r 2>/dev/null | grep -q "is running"; then
    cupsd
    for _ in $(seq 50); do lpstat -r 2>/dev/null | grep -q "is running" && break; sleep 0.2; done
fi
if ! lpstat -p PDF >/dev/null 2>&1; then
    lpadmin -p PDF -E -v cups-pdf:/ -P "$(find /usr/share/ppd -name CUPS-PDF_opt.ppd | head -n 1)" 2>/dev/null || exit 1
fi
lpstat -d 2>/dev/null | grep -q ": PDF" || lpadmin -d PDF
# The code joins paths with "\".
export MONO_IOMAP=all
