#!/bin/sh
# Stand-in for the office printer that frmException's 印刷 prints to through System.Drawing's PrintDocument. Mono prints
# through CUPS to its default queue, so this (run as root) starts CUPS (Debian packages cups, printer-driver-cups-pdf)
# with a cups-pdf queue "PDF" as the default printer: every printed document comes out as a PDF file in ~/PDF, named
# after the job's title (Mono sends none, so CUPS calls it Untitled: Untitled-job_<id>.pdf).
# It also builds bin/libpsscale.so (psscale.c), which start.sh preloads into the program: Mono's libgdiplus takes the
# program's 1/100 inch for points, and the library scales each printed page by 0.72 so the text lands where Windows
# prints it.
cat > /etc/cups/cups-pdf-PDF.conf <<'CONF'
Out ${HOME}/PDF
CONF
dir=$(cd "$(dirname "$0")" && pwd)
mkdir -p "$dir/bin" && gcc -shared -fPIC -O2 -Wall -o "$dir/bin/libpsscale.so" "$dir/psscale.c" -ldl
running() { lpstat -r 2>/dev/null | grep -q "is running"; }
running || /usr/sbin/cupsd || exit 1
for i in 1 2 3 4 5 6 7 8 9 10; do running && break; sleep 0.5; done
lpadmin -p PDF -E -v cups-pdf:/PDF -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd -o TitlePref=1 2>/dev/null && lpadmin -d PDF
