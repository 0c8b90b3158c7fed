#!/bin/sh
# Stand-in for the office printer that frmException's 印刷 prints to through System.Drawing's PrintDocument. Mono prints
# through CUPS to its default queue, so this (run as root) starts CUPS (Debian packages cups, printer-driver-cups-pdf)
# with a cups-pdf queue "PDF" as the default printer: every printed document comes out as a PDF file in ~/PDF.
# Mono's libgdiplus places and sizes printed text in points while the program measures it in the page's 1/100 inch,
# so text would come out 100/72 too large and run off the page; the queue's Ghostscript call scales every page by
# 0.72 about its top left and drops cairo's page clip, which puts the text where Windows prints it (frmException
# prints text only).
cat > /etc/cups/cups-pdf-PDF.conf <<'CONF'
Out ${HOME}/PDF
GSCall %s -q -dCompatibilityLevel=%s -dNOPAUSE -dBATCH -dSAFER -sDEVICE=pdfwrite -sOutputFile="%s" -c "/rectclip{pop pop pop pop}def <</BeginPage{pop currentpagedevice/PageSize get 1 get dup 0 exch translate .72 dup scale neg 0 exch translate}>>setpagedevice" -f %s
CONF
running() { lpstat -r 2>/dev/null | grep -q "is running"; }
running || /usr/sbin/cupsd || exit 1
for i in 1 2 3 4 5 6 7 8 9 10; do running && break; sleep 0.5; done
lpadmin -p PDF -E -v cups-pdf:/PDF -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd 2>/dev/null && lpadmin -d PDF
