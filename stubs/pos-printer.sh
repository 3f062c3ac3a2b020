#!/bin/sh
# Stand-in for the shop's receipt printer: a CUPS queue named POS-stand-in whose jobs go to /dev/null.
# VelbeFen picks the printer whose name holds POS or BOL, and Mono's printer settings fail on a printer
# that is not installed. Run as root; it starts cupsd when it is not running and adds the queue once.
pgrep -x cupsd > /dev/null || cupsd
lpstat -p POS-stand-in > /dev/null 2>&1 && exit 0
sed -i 's/^#\?FileDevice .*/FileDevice Yes/' /etc/cups/cups-files.conf
pkill -x cupsd; sleep 1; cupsd; sleep 1
lpadmin -p POS-stand-in -E -v file:///dev/null
