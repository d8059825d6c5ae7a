# Stands in for the SMTP server of a team's mail provider, through which Form4's "Uitslag versturen"
# (Form4.UitslagVersturen.vb) mails the result with the server, port and SSL of the team's e-mail settings
# (Dialog12). The SMTP work is done by Debian's python3-aiosmtpd on 127.0.0.1:PORT, without TLS
# (SSL off in the settings). aiosmtpd's Mailbox handler keeps each message it receives whole
# (headers, body, attachments, and the envelope as X-MailFrom/X-RcptTo) as one file in the Maildir
# FOLDER (FOLDER/new/).
# Like a provider's server, it refuses an address whose domain cannot exist: one under .invalid, the
# top-level domain reserved never to exist (RFC 2606): "550 5.1.1" for a recipient, "553 5.1.0" for
# the sender.
# Usage: mail.py FOLDER PORT
import sys, threading

from aiosmtpd.controller import Controller
from aiosmtpd.handlers import Mailbox


def no_domain(address):
    return address.rpartition("@")[2].rstrip(".").lower().endswith(".invalid")


class Provider(Mailbox):
    async def handle_MAIL(self, server, session, envelope, address, mail_options):
        if no_domain(address):
            return "553 5.1.0 <%s>: Sender address rejected: Domain not found" % address
        envelope.mail_from = address
        envelope.mail_options.extend(mail_options)
        return "250 OK"

    async def handle_RCPT(self, server, session, envelope, address, rcpt_options):
        if no_domain(address):
            return "550 5.1.1 <%s>: Recipient address rejected: Domain not found" % address
        envelope.rcpt_tos.append(address)
        envelope.rcpt_options.extend(rcpt_options)
        return "250 OK"


if __name__ == "__main__":
    Controller(Provider(sys.argv[1]), hostname="127.0.0.1", port=int(sys.argv[2])).start()
    threading.Event().wait()
