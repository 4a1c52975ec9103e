#!/usr/bin/env python3
"""Local SMTP sink standing in for the mail server the program sends its e-mails through
(registro.enviar_Email). It accepts every message on localhost:2525 and appends it to a file.

Usage: python3 stubs/smtp_sink.py MAILS_FILE &
Python's standard library only (smtpd/asyncore, present up to Python 3.11)."""
import sys
import warnings

warnings.simplefilter("ignore", DeprecationWarning)
import asyncore  # noqa: E402
import smtpd  # noqa: E402


class Sink(smtpd.SMTPServer):
    def process_message(self, peer, mailfrom, rcpttos, data, **kwargs):
        with open(sys.argv[1], "ab") as f:
            f.write(("From %s To %s\n" % (mailfrom, ", ".join(rcpttos))).encode())
            f.write(data + b"\n\n")


Sink(("localhost", 2525), None)
asyncore.loop()
