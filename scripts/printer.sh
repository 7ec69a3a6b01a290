# Sourced: the printer stand-in. Starts cupsd when it is not running and makes the cups-pdf queue
# "PDF" the default printer; printed pages land as PDF files in $HOME/PDF/.
if command -v cupsd >/dev/null 2>&1; then
  up() { lpstat -r 2>/dev/null | grep -q '^scheduler is running'; }
  up || cupsd || true
  for i in $(seq 20); do up && break; sleep 0.5; done
  lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd -E 2>/dev/null || true
  lpstat -d 2>/dev/null | grep -q ': PDF$' || lpadmin -d PDF || true
fi
