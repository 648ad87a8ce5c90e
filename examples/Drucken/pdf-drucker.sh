#!/usr/bin/env bash
# Gives this machine the printer Drucken prints on (Debian, as root): CUPS with the cups-pdf printer "PDF", whose
# output lands in ~/PDF. Mono reads a printer's paper trays from its PPD; cups-pdf's PPD has none and the dialog needs
# one, so the tray "Automatisch" is added. A second printer, "Etiketten" (CUPS's sample label printer driver, its
# output also going to cups-pdf), has other paper sizes and trays, for a change of printer in the dialog.
set -euo pipefail
service cups start
lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -E -v cups-pdf:/ -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd
grep -q '^\*OpenUI \*InputSlot' /etc/cups/ppd/PDF.ppd ||
  printf '*OpenUI *InputSlot/Papierschacht: PickOne\n*OrderDependency: 20 AnySetup *InputSlot\n*DefaultInputSlot: Auto\n*InputSlot Auto/Automatisch: ""\n*CloseUI: *InputSlot\n' >> /etc/cups/ppd/PDF.ppd
lpstat -p Etiketten >/dev/null 2>&1 || lpadmin -p Etiketten -E -v cups-pdf:/ -m drv:///sample.drv/dymo.ppd
lpadmin -d PDF
