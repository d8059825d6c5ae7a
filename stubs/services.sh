# Starts the servers and devices that GalroFen talks to, each a stand-in on this machine
# (sourced by stubs/start.sh and tests/run.sh after stubs/env.sh). Each block is idempotent.

# League FTP server (stubs/ftp/league.py, pyftpdlib) on 127.0.0.1:21 for ftp.league-results.example;
# its folder is $GALROFEN_LEAGUE (out/ served, in/ uploads). When it runs, only the data are renewed.
# It speaks TLS with a certificate made here once ($GALROFEN_LEAGUE.crt, .key), which Mono's trust
# store of this user takes in, as a public server's certificate is trusted.
grep -q ' ftp\.league-results\.example$' /etc/hosts || echo '127.0.0.1 ftp.league-results.example' >> /etc/hosts
export GALROFEN_LEAGUE="${GALROFEN_LEAGUE:-$HOME/GalroFen/league}"
mkdir -p "$GALROFEN_LEAGUE"
[ -f "$GALROFEN_LEAGUE.crt" ] || { openssl req -x509 -newkey rsa:2048 -nodes -days 3650 \
  -subj "/CN=ftp.league-results.example" -addext "subjectAltName=DNS:ftp.league-results.example" \
  -keyout "$GALROFEN_LEAGUE.key" -out "$GALROFEN_LEAGUE.crt" 2>/dev/null; }
cert-sync --quiet --user "$GALROFEN_LEAGUE.crt" >/dev/null
if (exec 3<>/dev/tcp/127.0.0.1/21) 2>/dev/null; then
  /usr/bin/python3 "$(dirname "${BASH_SOURCE[0]}")/ftp/league.py" "$GALROFEN_LEAGUE"
else
  setsid -f /usr/bin/python3 "$(dirname "${BASH_SOURCE[0]}")/ftp/league.py" "$GALROFEN_LEAGUE" --serve \
    >>"$GALROFEN_LEAGUE.log" 2>&1 </dev/null
  for i in $(seq 50); do (exec 3<>/dev/tcp/127.0.0.1/21) 2>/dev/null && break; sleep 0.1; done
fi

# Mail server of the team's provider (stubs/smtp/mail.py, aiosmtpd) on 127.0.0.1:$GALROFEN_SMTP_PORT
# (2525), reached through the e-mail settings typed in Dialog12 (server localhost, that port, SSL
# off). Each message it receives is kept as a file in the Maildir $GALROFEN_MAIL (new/).
export GALROFEN_MAIL="${GALROFEN_MAIL:-$HOME/GalroFen/mail}" GALROFEN_SMTP_PORT="${GALROFEN_SMTP_PORT:-2525}"
if ! (exec 3<>/dev/tcp/127.0.0.1/$GALROFEN_SMTP_PORT) 2>/dev/null; then
  mkdir -p "$GALROFEN_MAIL"/new "$GALROFEN_MAIL"/cur "$GALROFEN_MAIL"/tmp
  setsid -f /usr/bin/python3 "$(dirname "${BASH_SOURCE[0]}")/smtp/mail.py" "$GALROFEN_MAIL" "$GALROFEN_SMTP_PORT" \
    >>"$GALROFEN_MAIL.log" 2>&1 </dev/null
  for i in $(seq 50); do (exec 3<>/dev/tcp/127.0.0.1/$GALROFEN_SMTP_PORT) 2>/dev/null && break; sleep 0.1; done
fi

# A backup device with little room, for the free-space checks: a 50 MB ext4 file system in a file,
# mounted on a loop device at $GALROFEN_SMALLDISK (root only); GALROFEN_BACKUP may name a folder in it.
export GALROFEN_SMALLDISK="${GALROFEN_SMALLDISK:-/tmp/galrofen-smalldisk}"
if [ "$(id -u)" = 0 ] && ! mountpoint -q "$GALROFEN_SMALLDISK"; then
  ( flock 9
    mountpoint -q "$GALROFEN_SMALLDISK" || { mkdir -p "$GALROFEN_SMALLDISK"
      [ -f "$GALROFEN_SMALLDISK.img" ] || { truncate -s 50M "$GALROFEN_SMALLDISK.img" && mkfs.ext4 -q "$GALROFEN_SMALLDISK.img"; }
      mount -o loop "$GALROFEN_SMALLDISK.img" "$GALROFEN_SMALLDISK"; } ) 9>"$GALROFEN_SMALLDISK.lock" 2>/dev/null
fi

# Printer (stubs/printer): the CUPS queue "PDF" of Debian's cups and printer-driver-cups-pdf, which
# prints to PDF files in ~/PDF of the user who prints (cups-pdf's "Out ${HOME}/PDF"); its driver is
# cups-pdf's PPD with stubs/printer/Printer.ppd added. It is made the default printer when there is none.
if ! lpstat -r 2>/dev/null | grep -q "is running"; then
  mkdir -p /run/cups && cupsd
  for i in $(seq 50); do lpstat -r 2>/dev/null | grep -q "is running" && break; sleep 0.1; done
fi
if ! grep -qs '^\*ColorModel Black' /etc/cups/ppd/PDF.ppd; then
  ppd=$(mktemp --suffix=.ppd)
  sed "/^\*ColorDevice/r $(dirname "${BASH_SOURCE[0]}")/printer/Printer.ppd" /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd >"$ppd"
  lpadmin -p PDF -E -v cups-pdf:/ -P "$ppd" 2>/dev/null
  rm -f "$ppd"
fi
lpstat -d 2>/dev/null | grep -q "system default destination:" || lpadmin -d PDF
