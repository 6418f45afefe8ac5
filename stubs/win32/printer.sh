# Stand-in for a real printer (sourced by the scripts): CUPS with printer-driver-cups-pdf as the default printer,
# so what the programs print (PrintDocument, ShellExecute "print") lands as PDF files in ~/PDF.
# start_printer: starts the CUPS scheduler unless it runs (its PID goes to $started), and adds the PDF queue as
# default printer when absent. Needs the Debian packages cups, cups-client, printer-driver-cups-pdf; where they are
# not installed, or the user may not manage printers, it says so and printing goes to whatever printer is set.
start_printer() {
  if ! command -v lpadmin >/dev/null || [ ! -x /usr/lib/cups/backend/cups-pdf ]; then
    echo "printing: CUPS or printer-driver-cups-pdf not installed (apt-get install cups printer-driver-cups-pdf)"; return 0
  fi
  if ! LC_ALL=C lpstat -r 2>/dev/null | grep -q 'is running'; then
    if [ "$(id -u)" != 0 ]; then echo "printing: the CUPS scheduler is not running (sudo service cups start)"; return 0; fi
    /usr/sbin/cupsd -f > /dev/null 2>&1 & started+=($!)
    for _ in $(seq 1 50); do LC_ALL=C lpstat -r 2>/dev/null | grep -q 'is running' && break; sleep 0.1; done
  fi
  if ! lpstat -p PDF >/dev/null 2>&1; then
    lpadmin -p PDF -E -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd 2>/dev/null ||
      { echo "printing: cannot add the PDF printer (run as root or as a member of lpadmin)"; return 0; }
  fi
  lpstat -d 2>/dev/null | grep -q ': PDF$' || lpadmin -d PDF 2>/dev/null || lpoptions -d PDF >/dev/null 2>&1
}
