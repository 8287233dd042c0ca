"""Stand-in mail server (a host the programs' email dialogs send to): Debian's aiosmtpd run as
usual, e.g. `python3 stubs/smtp_receiver.py -n -l 127.0.0.1:25 -c aiosmtpd.handlers.Mailbox DIR`
(every mail lands in the maildir DIR/new), but taking lines longer than RFC 5321's 1000 bytes:
Mono's SmtpClient sends an HTML report body as it is, without wrapping its long lines."""
import sys
from aiosmtpd import main, smtp

smtp.SMTP.line_length_limit = 1 << 20
sys.exit(main.main())
