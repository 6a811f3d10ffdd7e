#!/usr/bin/env python3
"""Stand-in for a blood glucose meter on a serial port, for SlideMen's device import (BZ_IMPORT).

It opens a pseudo-terminal, links it as COMn in a folder (the program's working folder: Mono's
SerialPort opens "COMn" as a path there) and answers as one meter kind with the readings of a file
the tester writes. Each kind sends the bytes that its parser in BZ_IMPORT reads. The program opens
the port only through ptymodem.so (LD_PRELOAD), which answers the modem-control ioctls.

Readings file: one reading a line, "YYYY-MM-DD HH:MM VALUE [TEMPERATURE]"; VALUE in mg/dl, or in
mmol/l with --mmol (bayer and glucomen-lx); TEMPERATURE in degrees Celsius, sent by finetest
(default 20). Text after # is left out.

Usage: python3 meter.py KIND READINGS [--port N] [--dir FOLDER] [--mmol]
"""
import argparse
import datetime
import os
import select
import signal
import sys
import time
import tty

ENQ, ACK, EOT = b"\x05", b"\x06", b"\x04"
WOCHENTAGE = ["MON", "TUE", "WED", "THU", "FRI", "SAT", "SUN"]


class Meter:
    """One connection at a time: reset() when the program opens the port, receive() for what the
    program sends, tick() once a second while the port is open."""

    def __init__(self, readings, mmol):
        self.readings, self.mmol = readings, mmol
        self.reset()

    def reset(self):
        self.empfangen = b""

    def receive(self, data):
        self.empfangen += data
        return b""

    def tick(self):
        return b""

    def value(self, v, stellen):
        return f"{v:.{stellen}f}" if self.mmol else str(round(v))


class Bayer(Meter):
    """Sends ENQ until the first ACK; each ACK then brings the next record: header (its model tag
    names the meter in Datenformatieren), patient, one result a reading, last record "L|1|N".
    A result line is "R|n|^^^Glucose|VALUE|UNIT^P|||||||yyyyMMddHHmm": Datenformatieren cuts it from
    "^^^Glucose", turns "^P|||||||" into "|" and reads value, unit and time. mmol/l values have two
    decimals, of which the parser keeps one."""

    def reset(self):
        einheit = "mmol/L" if self.mmol else "mg/dL"
        jetzt = datetime.datetime.now().strftime("%Y%m%d%H%M%S")
        self.records = ["H|\\^&||||Bayer7150|||||||P|1|" + jetzt, "P|1"]
        self.records += [f"R|{i}|^^^Glucose|{self.value(v, 2)}|{einheit}^P|||||||{t:%Y%m%d%H%M}"
                         for i, (t, v, _) in enumerate(self.readings, 1)]
        self.records.append("L|1|N")
        self.weiter = None

    def receive(self, data):
        antwort = b""
        for _ in range(data.count(ACK)):
            self.weiter = self.weiter or 0
            if self.weiter < len(self.records):
                antwort += (self.records[self.weiter] + "\r\n").encode()
                self.weiter += 1
        return antwort

    def tick(self):
        return ENQ if self.weiter is None else b""


class FreeStyle(Meter):
    """Answers "mem" + CR with its memory: a header in which "-P" stands at index 21 and the count
    at index 48 (where both cuts of Datenformatieren_freestyle_mini meet), the count in three digits,
    one line a reading " VVV MM DD YYYY HH:MM 0x00" (six blank-separated fields once "0x00" is
    dropped), then an 8-character checksum field and "END"."""

    def receive(self, data):
        self.empfangen += data
        if b"mem\r" not in self.empfangen:
            return b""
        self.empfangen = b""
        kopf = "\r\nFS00000000000000001-P4.00\r\n" + datetime.datetime.now().strftime("%d.%m.%y %H:%M:%S") + "\r\n"
        text = kopf + f"{len(self.readings):03d}\r\n"
        text += "".join(f" {round(v):>3} {t:%m %d %Y %H:%M} 0x00\r\n" for t, v, _ in self.readings)
        return (text + f"0x{sum(text.encode()) & 0xFFFF:04X}  END\r\n").encode()


class OneTouch(Meter):
    """Answers "DMP" + CR with the count line 'P NNN,"serial","MG/DL "' and one line a reading
    'P "WKD","MM/DD/YY","HH:MM:SS   ","  VVV ", 00'; Datenformatieren_OneTouch_Ultra drops P, C,
    blanks, quotes and the weekday and reads date, time and value (mg/dl)."""

    def receive(self, data):
        self.empfangen += data
        if b"DMP\r" not in self.empfangen:
            return b""
        self.empfangen = b""
        text = f'P {len(self.readings):03d},"ZW00012AB","MG/DL "\r\n'
        text += "".join(f'P "{WOCHENTAGE[t.weekday()]}","{t:%m/%d/%y}","{t:%H:%M:%S}   ","  {round(v):>3} ", 00\r\n'
                        for t, v, _ in self.readings)
        return text.encode()


class GlucoCheck(Meter):
    """Answers each ACK with the next piece: "AZ" + blank + count + blank, then a reading
    "M D YYYY H MIN VALUE 0 " (type 0 a blood reading, numbers without leading zeros), then EOT;
    Datenformatieren_GlucoCheckPlus reads the count after "AZ" and seven fields a reading."""

    def reset(self):
        self.teile = [f"AZ {len(self.readings)} "]
        self.teile += [f"{t.month} {t.day} {t.year} {t.hour} {t.minute} {round(v)} 0 " for t, v, _ in self.readings]
        self.teile.append(EOT.decode())

    def receive(self, data):
        antwort = ""
        for _ in range(data.count(ACK)):
            if self.teile:
                antwort += self.teile.pop(0)
        return antwort.encode()


class GlucoMenLx(Meter):
    """Answers the wake-up byte (above 127) with "[", a header without commas, one line a reading
    "Glu,VALUE,UNIT,0,YYMMDD,HHMM", a checksum and "]"; Datenformatieren_GlucoMenLX keeps from three
    characters before the first comma to four after the last and reads tag, value, date and time
    of each line. mmol/l values have one decimal."""

    def receive(self, data):
        if max(data) < 0x80:
            return b""
        einheit = "mmol/L" if self.mmol else "mg/dL"
        text = "GLUCOMEN LX 0001234\r\n"
        text += "".join(f"Glu,{self.value(v, 1)},{einheit},0,{t:%y%m%d},{t:%H%M}\r\n" for t, v, _ in self.readings)
        return ("[" + text + f"{sum(text.encode()) & 0xFFFF:04X}]").encode()


class Finetest(Meter):
    """Answers "S" with "S" + count (three digits) + CRLF and one 22-character record a reading:
    number (3) and kind 0, YYMMDD, HHMM, value (3), temperature (2), 000; Datenimport_Finetest
    reads the records at fixed places."""

    def receive(self, data):
        if b"S" not in data:
            return b""
        text = f"S{len(self.readings):03d}\r\n"
        text += "".join(f"{i % 1000:03d}0{t:%y%m%d%H%M}{round(v):03d}{temp:02d}000\r\n"
                        for i, (t, v, temp) in enumerate(self.readings, 1))
        return text.encode()


KINDS = {"bayer": Bayer, "freestyle": FreeStyle, "onetouch": OneTouch, "glucocheck": GlucoCheck,
         "glucomen-lx": GlucoMenLx, "finetest": Finetest}


def read_readings(path):
    readings = []
    with open(path, encoding="utf-8") as f:
        for line in f:
            teile = line.split("#")[0].split()
            if teile:
                t = datetime.datetime.strptime(teile[0] + " " + teile[1], "%Y-%m-%d %H:%M")
                readings.append((t, float(teile[2]), int(teile[3]) if len(teile) > 3 else 20))
    return readings


def write_all(fd, data):
    while data:
        data = data[os.write(fd, data):]


def serve(master, meter):
    """Answers while a program holds the port open; the master reports POLLHUP while none does."""
    poller = select.poll()
    poller.register(master, select.POLLIN)
    offen, letzter_tick = False, 0.0
    while True:
        ereignisse = dict(poller.poll(100)).get(master, 0)
        if ereignisse & select.POLLHUP:
            offen = False
            time.sleep(0.05)
            continue
        if not offen:
            offen = True
            meter.reset()
        try:
            antwort = meter.receive(os.read(master, 4096)) if ereignisse & select.POLLIN else b""
            if time.monotonic() - letzter_tick >= 1:
                letzter_tick = time.monotonic()
                antwort += meter.tick()
            write_all(master, antwort)
        except OSError:
            offen = False


def main():
    parser = argparse.ArgumentParser(description=__doc__.splitlines()[0])
    parser.add_argument("kind", choices=sorted(KINDS))
    parser.add_argument("readings")
    parser.add_argument("--port", type=int, default=1)
    parser.add_argument("--dir", default=".")
    parser.add_argument("--mmol", action="store_true")
    args = parser.parse_args()
    if args.mmol and args.kind not in ("bayer", "glucomen-lx"):
        parser.error(args.kind + " sends mg/dl only")
    meter = KINDS[args.kind](read_readings(args.readings), args.mmol)

    master, slave = os.openpty()
    tty.setraw(slave)
    link = os.path.join(args.dir, f"COM{args.port}")
    if os.path.lexists(link):
        os.remove(link)
    os.symlink(os.ttyname(slave), link)
    os.close(slave)

    def ende(*_):
        if os.path.lexists(link):
            os.remove(link)
        sys.exit(0)

    signal.signal(signal.SIGTERM, ende)
    signal.signal(signal.SIGINT, ende)
    print(f"{args.kind} on {link} -> {os.readlink(link)}", flush=True)
    serve(master, meter)


if __name__ == "__main__":
    main()
