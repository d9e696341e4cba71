#!/usr/bin/env python3
"""Scanner stand-in for the scanner-control program (001).

This is not a radio: it is a plain stand-in that lets the program's scanner link run without a
device. It listens on loopback UDP, as MySerialPort does in its "URL" mode (every datagram holds
CR-terminated ASCII commands, a long write comes in 1,400-byte pieces; replies go back to the
sender from the same address and port). It answers the commands the program sends for one model of
each family it supports:

  class 1  BC785D (also BC250D, BC296D, BC796D, BC780XLT)   IDN/RIF/QUF/DMF/MD/SQ/SG/TB/AW/AR/CDN/LCD
           polls, KEYnn[ arg][H] keys, menu pages read through LCDn / "LCD LINE1" / "LCD TRUNK",
           channel memory through MAnnn (read) and MAnnn + ST/PM/ATx/LOx/ARx/DLx/BAx/TA C/PC/RM/CS
           (write). An empty command line answers ERR, as the program's DLUL end marker expects.
  class 2  BCD996XT (and the other DMA models)              MDL/STS/GLG/VOL/SQL/PWR, KEY,<k>,<m>, and the
           DMA memory: systems, groups, sites, channels, talk groups and site frequencies kept as
           linked records (SIH, SIN/TRN/GIN/SIF/CIN/TIN/TFQ read and write, CSY/AST/AGC/AGT/ACC/
           ACT/ACF create, DSY delete, MEM, QSL/QGL quick key status)
  class 3  BCD536HP                                         as class 2, plus GSI XML (GSI,<XML>,...)
  class 4  SDS100 (also BCD436HP)                           as class 3
  class 5  BC125AT (also BCD160DN, UBC125XLT ...)           as class 2, plus CIN channel memory

Replies, one line each, ended by CR:
  MDL,<model>  VER,Version 1.00.00  PRG,OK  EPG,OK  VOL,<n>  SQL,<n>  VOL,<n> -> VOL,OK  KEY,<k>,P -> KEY,OK
  STS,<form>,<line1>,<attr1>,...,<lineN>,<attrN>,<sql>,<mute>,<bat>,0,0,<signal>,BLUE,3  (one form digit
      per display line; lines 16 wide, 36 on the BCD536HP, 24 on the BCD436HP and SDS models)
  GLG,<freq as 0154.4300>,<mod>,0,0,<system>,<group>,<channel>,<sql>,0,1,<channel number>,  (empty fields
      while the squelch is closed)   PWR,<rssi>,<freq as 01544300>
  GSI,<XML>, then, on the following CR-separated lines, the <?xml?> header and a <ScannerInfo> element (with a <UnitID> while a channel is heard)
      (MonitorList, System, Department, ConvFrequency, Property VOL/SQL/Sig/Rssi/P25Status/TdmaSlot/A_Led,
      ViewDescription; A_Led is Red while a channel is heard, City Police is a DMR channel on slot 1)
  CIN,<i> -> CIN,<i>,<fields as stored>   CIN,<i>,<fields> -> CIN,OK   (class 5 channel memory)
  class 2: SIH -> SIH,<first system or -1>; <REC>,<i> -> <REC>,<fields after the index> with the
      links kept by the stand-in (next record, first child); <REC>,<i>,<fields> -> <REC>,OK (the link
      fields written are ignored); CSY,<type> / AST|AGC|AGT,<system> / ACC|ACT,<group> / ACF,<site>
      -> <CMD>,<new index>; DSY,<i> -> DSY,OK; MEM -> MEM,<percent used>,<records>; a read or write
      of an index the memory does not hold, or a CIN/TFQ frequency outside 25-1300 MHz -> <REC>,NG;
      QSL -> QSL,<10 pages of 10 digits> (system and site quick keys), QGL,<system> -> QGL,<10 digits>
      (its group quick keys): 0 no record on the key, 1 on, 2 off; QSL,<pages> / QGL,<system>,<digits>
      set the keys that have a record -> QSL,OK / QGL,OK
  QSH,<freq> -> QSH,OK, then held on that frequency; JNT,[<list>,]<system>,<channel> -> JNT,OK, then
      held on that channel; JPM,<mode>[,...] -> JPM,OK, then scanning in that mode (GSI Mode "Quick
      Search", "Close Call" ...; SCN_MODE the scan); a frequency outside 25-1300 MHz, no number or an
      unknown mode -> NG
  any other "CMD,..." is kept (CMD,OK) and returned on "CMD" or "CMD,<index>" (SCN, CSP,<n> ...)
  class 1: LCD -> "LCD [row1][attr1][row2][attr2][row3][attr3][row4][attr4]" (16 characters each, the
      128-character screen the display takes); BC780XLT: "LINE1 [<92>]" CR "LINE2 [<34>]" (126 characters);
      LCDn -> "LCDn [<row n>]"; MD -> "MD <nn>" or NG in the menu; KEYnn -> OK; MAnnn -> "Cnnn F<8 digits>
      T<N|F> D<N|F> L<N|F> A<N|F> R<N|F> N<tone>"; "XX value" is echoed and "XX" returns it.

State kept: volume, squelch, mode (scan / hold / menu / direct entry, and the mode of the last
jump), the current channel and frequency, the keys received, and the channel memory, so an upload then a download round-trips.
A channel shows activity (squelch open) for three seconds out of every six.

Start:  python3 stubs/scanner/scanner_standin.py --model BCD996XT --address 127.0.0.1 --port 50536
"""

import argparse
import socket
import time

FAMILIES = {
    1: ["BC250D", "BC296D", "BC785D", "BC796D", "BC780XLT"],
    2: ["BC346XT", "BC346XTC", "BCD396XT", "BCD996XT", "BCD325P2", "BCD996P2", "BCD396T", "BCD996T",
        "BCT15", "BCT15X", "BR330T"],
    3: ["BCD536HP", "UBCD536PT"],
    4: ["SDS100", "SDS100E", "SDS150", "SDS200", "SDS200E", "USDS100", "UBCD3600XLT", "UBCD436PT",
        "BCD436HP"],
    5: ["UBC125XLT", "BCD160DN", "BCD260DN", "UBCD160DN", "UBCD260DN", "BC125AT", "UBC126AT"],
}

# Channels the scanner holds before anything is uploaded: name, frequency in MHz, modulation.
START_CHANNELS = [
    ("County Fire Disp", 154.43, "FM"),
    ("Sheriff Dispatch", 155.565, "FM"),
    ("City Police", 460.125, "FM"),
    ("Airport Tower", 118.3, "AM"),
    ("NOAA Weather", 162.55, "FM"),
]

# Start channels that GSI reports as digital: their P25Status and TdmaSlot.
DIGITAL_CHANNELS = {"City Police": ("DMR", "1")}

MENU_PAGES = ["SYSTEM DATA", "SYSTEM OPTION", "SELECT BANK", "SEARCH", "SETTINGS"]

# JPM,<mode>[,...] -> the scan mode GSI reports afterwards; SCN_MODE goes back to the scan.
JUMP_MODES = {"CTM_MODE": "Custom Search", "QSH_MODE": "Quick Search", "CC_MODE": "Close Call",
              "WX_MODE": "WX Alert", "FTO_MODE": "Tone-Out", "SVC_MODE": "Service Search",
              "WF_MODE": "Waterfall"}


def family_of(model):
    for cls, models in FAMILIES.items():
        if model in models:
            return cls
    raise SystemExit("unknown model %s; known: %s" % (model, ", ".join(sum(FAMILIES.values(), []))))


def freq8(mhz):
    """154.43 -> '01544300' (the scanner's 100 Hz units)."""
    return "%08d" % round(mhz * 10000)


class Scanner:
    def __init__(self, model):
        self.model = model
        self.cls = family_of(model)
        self.volume = 5
        self.squelch = 2
        self.mode = "scan"          # scan, hold, menu, direct
        self.menu_page = 0
        self.entry = ""
        self.channel = 0            # index into the scan list
        self.direction = 1
        self.tuned = None           # frequency tuned by direct entry or QSH (MHz), or None
        self.jump_mode = None       # scan mode named by the last JPM, or None for the scan
        self.trunk = False
        self.keys = []              # every key received, in order
        self.settings = {}          # class 2-5: "CMD" or "CMD,idx" -> reply text
        self.memory = {}            # class 5: index -> CIN fields after the index
        self.dma = Dma() if self.cls == 2 else None
        self.bank_memory = {}       # class 1: "001" -> channel fields
        self.current_ma = "001"
        self.pending_step = "AUTO"
        self.priority = {}          # class 1: bank letter -> channel
        self.last_scan_step = time.time()

    # ---------------------------------------------------------------- shared state

    def scan_list(self):
        """Channels the scanner steps through: uploaded ones with a frequency, else the start set."""
        out = []
        if self.cls == 5:
            for idx in sorted(self.memory):
                f = self.memory[idx]
                if len(f) > 1 and f[1].strip("0") and not (len(f) > self.lockout_field() and f[self.lockout_field()] == "1"):
                    out.append((f[0] or "Ch %d" % idx, int(f[1]) / 10000.0, f[2] if len(f) > 2 else "FM"))
        elif self.cls == 1:
            for idx in sorted(self.bank_memory):
                ch = self.bank_memory[idx]
                if ch["freq"].strip("0") and ch["lo"] != "N":
                    out.append((ch["tag"].strip() or "CH " + idx, int(ch["freq"]) / 10000.0, ch["mode"]))
        return out or list(START_CHANNELS)

    def current(self):
        if self.tuned is not None:
            return ("Frequency", self.tuned, "FM")
        chans = self.scan_list()
        return chans[self.channel % len(chans)]

    def active(self):
        """Squelch opens for three seconds of every six, so the display changes as a radio's would."""
        return int(time.time()) % 6 < 3

    def tick(self):
        """While scanning with the squelch closed, step to the next channel once a second."""
        if self.mode == "scan" and not self.active() and time.time() - self.last_scan_step >= 1:
            self.channel = (self.channel + self.direction) % len(self.scan_list())
            self.last_scan_step = time.time()

    def key(self, k):
        """Apply one front-panel key: S scan, H hold, M menu, 0-9 . E direct entry, > < step, L lockout."""
        self.keys.append(k)
        chans = self.scan_list()
        if k == "M":
            self.mode = "scan" if self.mode == "menu" else "menu"
            self.menu_page = 0
        elif self.mode == "menu":
            if k in (">", "<"):
                self.menu_page = (self.menu_page + (1 if k == ">" else -1)) % len(MENU_PAGES)
            elif k in ("S", "H"):
                self.mode = "scan"
        elif k == "S":
            self.mode, self.tuned, self.entry, self.jump_mode = "scan", None, "", None
        elif k == "H":
            self.mode = "scan" if self.mode == "hold" else "hold"
        elif k.isdigit() or k == ".":
            self.mode = "direct"
            self.entry += k
        elif k == "E" and self.mode == "direct":
            entry, self.entry = self.entry, ""
            self.mode = "hold"
            if "." in entry:
                try:
                    self.tuned = float(entry)
                except ValueError:
                    pass
            elif entry:
                self.tuned = None
                self.channel = (int(entry) - 1) % len(chans)
        elif k in (">", "<"):
            self.direction = 1 if k == ">" else -1
            if self.mode == "hold":
                self.tuned = None
                self.channel = (self.channel + self.direction) % len(chans)
        elif k == "L" and self.cls == 5:
            idx = sorted(self.memory)[self.channel % len(self.memory)] if self.memory else None
            lo = self.lockout_field()
            if idx is not None and len(self.memory[idx]) > lo:
                self.memory[idx][lo] = "0" if self.memory[idx][lo] == "1" else "1"

    # ---------------------------------------------------------------- classes 2-5

    def display_lines(self):
        name, mhz, mod = self.current()
        if self.mode == "menu":
            return [" -- M E N U --", MENU_PAGES[self.menu_page], "", "", "", ""]
        top = {"scan": "SCAN", "hold": "HOLD", "direct": "ENTER FREQ/CH"}[self.mode]
        if self.jump_mode and self.mode == "scan":
            top = self.jump_mode.upper()
        if self.mode == "direct":
            return [top, self.entry, "", "", "", "VOL %d SQL %d" % (self.volume, self.squelch)]
        return [top, "County Public Safety", "Dispatch", name, "%.4f %s" % (mhz, mod),
                "VOL %d SQL %d" % (self.volume, self.squelch)]

    def sts(self):
        width = {3: 36, 4: 24}.get(self.cls, 16)
        lines = self.display_lines()
        if self.model in ("SDS100", "SDS100E", "SDS150", "SDS200", "SDS200E", "USDS100"):
            form = "00110110110000"
        elif self.cls == 4:
            form = "0" * 20
        else:
            form = "011000"
        lines = (lines + [""] * len(form))[:len(form)]
        fields = [form]
        for i, text in enumerate(lines):
            text = text[:width].ljust(width)
            highlight = "*" * width if (self.mode == "menu" and i == 1) else " " * width
            fields += [text, highlight]
        sql = "1" if self.active() else "0"
        fields += [sql, "0", "0", "0", "0", str(self.signal()), "BLUE", "3"]
        return "STS," + ",".join(fields)

    def signal(self):
        return 4 if self.active() and self.mode != "menu" else 0

    def glg(self):
        if not self.active() or self.mode in ("menu", "direct"):
            return "GLG,,,,,,,,,,,,"
        name, mhz, mod = self.current()
        return "GLG,%09.4f,%s,0,0,County Public Safety,Dispatch,%s,1,0,1,%d," % (mhz, mod, name, self.channel + 1)

    def gsi(self):
        name, mhz, mod = self.current()
        digital = DIGITAL_CHANNELS.get(name, ("None", ""))
        mode = {"scan": self.jump_mode or "Conventional Scan", "hold": "Conventional Scan", "menu": "Menu tree",
                "direct": "Direct Entry"}[self.mode]
        return ("GSI,<XML>,\r"
                '<?xml version="1.0" encoding="utf-8"?>\r'
                '<ScannerInfo Mode="%s" V_Screen="conventional_scan">\r'
                '<MonitorList Name="Full Database" Index="4294967295" ListType="FullDb" />\r'
                '<System Name="County Public Safety" Index="1" Avoid="Off" SystemType="Conventional" '
                'Hold="Off" />\r'
                '<Department Name="Dispatch" Index="2" Avoid="Off" Hold="Off" />\r'
                '<ConvFrequency Name="%s" Index="%d" Avoid="Off" Freq="%.4fMHz" Mod="%s" Hold="%s" '
                'SvcType="Fire Dispatch" />\r'
                + ('<UnitID Name="Engine %d" U_Id="%d" />\r' % (self.channel + 1, 1000 + self.channel) if self.active() else "")
                + '<Property F="Off" VOL="%d" SQL="%d" Sig="%d" Att="Off" Rec="Off" KeyLock="Off" '
                'P25Status="%s" TdmaSlot="%s" Mute="Unmute" Backlight="100" A_Led="%s" Dir="%s" Rssi="%s" />\r'
                '<ViewDescription>\r<InfoArea1 Text="F0:0-----8-" />\r<InfoArea2 Text="S0:-123456789" />\r'
                '<PopupScreen Text="" Button="" />\r</ViewDescription>\r'
                "</ScannerInfo>"
                ) % (mode, name, self.channel + 1, mhz, mod, "On" if self.mode == "hold" else "Off",
                     self.volume, self.squelch, self.signal(), digital[0], digital[1],
                     "Red" if self.active() else "Off", "Up" if self.direction > 0 else "Down",
                     "0.650" if self.active() else "0.000")

    def lockout_field(self):
        """Position of the lockout flag among the CIN fields that follow the index."""
        return 8 if self.model in ("BCD160DN", "BCD260DN", "UBCD160DN", "UBCD260DN") else 5

    def cin_default(self, idx):
        if self.model in ("BCD160DN", "BCD260DN", "UBCD160DN", "UBCD260DN"):
            return ["", "00000000", "AUTO", "2", "0", "0", "0", "SRCH", "0", "1", "0", "0", "Off", "AUTO",
                    "Off", "0", "400", "0"]
        return ["", "00000000", "AUTO", "0", "2", "1", "0"]

    def command_uniden(self, line):
        parts = line.split(",")
        cmd = parts[0].upper()
        if cmd == "MDL":
            return "MDL," + self.model
        if cmd == "VER":
            return "VER,Version 1.00.00"
        if cmd in ("PRG", "EPG"):
            return cmd + ",OK"
        if cmd == "STS":
            return self.sts()
        if cmd == "GLG":
            return self.glg()
        if cmd == "PWR":
            return "PWR,%d,%s" % (420 if self.active() else 80, freq8(self.current()[1]))
        if cmd == "GSI" and self.cls in (3, 4):
            return self.gsi()
        if cmd == "GWF" and self.cls in (3, 4):
            return "GWF,1,OK"
        if cmd in ("VOL", "SQL"):
            if len(parts) == 1:
                return "%s,%d" % (cmd, self.volume if cmd == "VOL" else self.squelch)
            try:
                value = int(parts[1])
            except ValueError:
                return cmd + ",NG"
            if cmd == "VOL":
                self.volume = value
            else:
                self.squelch = value
            return cmd + ",OK"
        if cmd == "KEY":
            if len(parts) < 2 or not parts[1]:
                return "KEY,NG"
            if len(parts) < 3 or parts[2].upper() in ("P", "L", "H"):
                self.key(parts[1].upper())
            return "KEY,OK"
        if cmd == "CIN" and self.cls == 5:
            if len(parts) < 2 or not parts[1].isdigit():
                return "CIN,NG"
            idx = int(parts[1])
            if len(parts) == 2:
                return "CIN,%d,%s" % (idx, ",".join(self.memory.get(idx, self.cin_default(idx))))
            self.memory[idx] = parts[2:]
            return "CIN,OK"
        if cmd == "GLF":
            return "GLF,-1"
        if cmd == "QSH" and len(parts) > 1:
            # Tune: the scanner holds on the frequency given (8 digits, 100 Hz steps).
            if not (parts[1].isdigit() and 250000 <= int(parts[1]) <= 13000000):
                return "QSH,NG"
            self.mode, self.tuned, self.entry, self.jump_mode = "hold", int(parts[1]) / 10000.0, "", None
            return "QSH,OK"
        if cmd == "JNT" and len(parts) > 1:
            # Number tag: [favourites list,] system, channel; the channel number picks the channel held.
            numbers = [int(p) for p in parts[1:] if p.isdigit()]
            if not numbers:
                return "JNT,NG"
            self.channel = max(numbers[-1] - 1, 0) % len(self.scan_list())
            self.mode, self.tuned, self.entry, self.jump_mode = "hold", None, "", None
            return "JNT,OK"
        if cmd == "JPM" and len(parts) > 1:
            if parts[1] != "SCN_MODE" and parts[1] not in JUMP_MODES:
                return "JPM,NG"
            self.mode, self.tuned, self.entry, self.jump_mode = "scan", None, "", JUMP_MODES.get(parts[1])
            return "JPM,OK"
        if cmd in ("CSG", "CSP") and self.cls == 2:
            return self.custom_search(parts)
        if self.dma is not None and cmd in Dma.COMMANDS:
            return self.dma.command(parts)
        # Any other setting: "CMD" or "CMD,<index>" reads, a longer form writes.
        indexed = len(parts) > 1 and parts[1].isdigit() and cmd in ("CSP", "BIN", "CBS", "TON", "SSP", "SLS")
        key = ",".join(parts[:2]) if indexed else cmd
        if len(parts) == (2 if indexed else 1):
            return self.settings.get(key, {"SCN": "SCN,0,0,1,0,0,0,0,0,0,0"}.get(key, key + ",0"))
        self.settings[key] = line
        return cmd + ",OK"

    def custom_search(self, parts):
        """Class 2 custom searches: CSG holds one lockout digit a search (1 locked out); CSP,<n>
        (search 10 is 0) reads one search range without its number, CSP,<n>,<fields> writes it.
        The fields after the name run: lower, upper (8 digits, 100 Hz steps), step, modulation,
        attenuator, delay, data skip, hold time, lockout, C-Ch only, P25 mode, P25 threshold,
        quick key, startup key, record, number tag, AGC analog, AGC digital, P25 waiting; the
        BCT15/BCD996T reply ends after record, the BR330T/BCD396T one after P25 threshold."""
        if not hasattr(self, "searches"):
            ranges = [(25, 54), (108, 137), (137, 174), (216, 225), (225, 380), (400, 512), (806, 956),
                      (1240, 1300), (30, 50), (148, 150)]
            self.csg = "0000000000"
            self.searches = {str(i % 10): ["SEARCH %d" % i, freq8(ranges[i - 1][0]), freq8(ranges[i - 1][1]),
                                           "AUTO", "AUTO", "0", "2", "0", "0", "0", "0", "AUTO", "8", ".", ".",
                                           "0", "NONE", "0", "0", "400"] for i in range(1, 11)}
        if parts[0].upper() == "CSG":
            if len(parts) > 1:
                self.csg = parts[1]
                return "CSG,OK"
            return "CSG," + self.csg
        if len(parts) < 2 or parts[1] not in self.searches:
            return "CSP,NG"
        if len(parts) > 2:
            self.searches[parts[1]] = parts[2:]
            return "CSP,OK"
        count = {"BCT15": 16, "BCD996T": 16, "BR330T": 13, "BCD396T": 13}.get(self.model, 20)
        return "CSP," + ",".join(self.searches[parts[1]][:count])

    # ---------------------------------------------------------------- class 1

    def lcd_rows(self):
        name, mhz, mod = self.current()
        if self.mode == "menu":
            return ["MENU", "", "", MENU_PAGES[self.menu_page]]
        if self.mode == "direct":
            return ["ENTER FREQ/CH", self.entry, "", ""]
        return ["SCAN" if self.mode == "scan" else "MANUAL", "CH %03d" % (self.channel + 1),
                "%.4f %s" % (mhz, mod), name]

    def channel1(self, n):
        return self.bank_memory.setdefault(n, {"freq": "00000000", "trunk": "F", "lo": "F", "att": "F",
                                               "rec": "F", "tone": "000", "tag": "", "beep": "F",
                                               "delay": "0", "mode": "---", "step": "AUTO"})

    def key1(self, arg):
        """KEYnn[ d][H]: 02 digit, 03 '.', 04 enter, 07 down, 08 up, 09 hold, 10 scan, 11 menu, 13 trunk."""
        arg = arg.rstrip("H").strip()
        code, _, digit = arg.partition(" ")
        if code == "11":
            if self.mode != "menu":
                self.mode, self.menu_page = "menu", 0
            elif self.menu_page + 1 < len(MENU_PAGES):
                self.menu_page += 1
            else:
                self.mode = "scan"
            self.keys.append("KEY11")
            return
        if code == "13":
            self.trunk = not self.trunk
        mapped = {"02": digit, "03": ".", "04": "E", "07": "<", "08": ">", "09": "H", "10": "S"}.get(code)
        if mapped:
            self.key(mapped)
        else:
            self.keys.append("KEY" + code)

    def command_class1(self, line):
        up = line.upper()
        if line == "":
            return "ERR"
        if up.startswith("KEY"):
            self.key1(line[3:])
            return "OK"
        if up in ("IDN",):
            return "IDN %s Version 1.00" % self.model
        if up == "RIF":
            return "RIF C%03d F%s" % (self.channel + 1, freq8(self.current()[1]))
        if up == "QUF":
            return "QUF ABCDEFGHIJ"
        if up == "DMF":
            return "DMF 0"
        if up == "MD":
            if self.mode == "menu":
                return "NG"
            return "MD %02d" % ((0 if self.mode == "hold" else 2) + (10 if self.trunk else 0))
        if up == "SQ":
            return "SQ " + ("1" if self.active() else "0")
        if up == "SG":
            return "SG %d" % self.signal()
        if up == "TB":
            return "TB 0"
        if up == "AW":
            return "AW 0"
        if up == "AR":
            return "AR 0"
        if up == "CDN":
            return "CDN 0"
        if up == "LCD":
            rows = [r[:16].ljust(16) for r in self.lcd_rows()]
            if self.model == "BC780XLT":
                return "LINE1 [%s]\rLINE2 [  %s%s]" % ((rows[0] + rows[1]).ljust(92), rows[2], rows[3])
            attr = [("*" * 16 if self.mode == "menu" and i == 3 else " " * 16) for i in range(4)]
            return "LCD " + "".join("[%s][%s]" % (rows[i], attr[i]) for i in range(4))
        if up in ("LCD1", "LCD2", "LCD3", "LCD4"):
            return "%s [%s]" % (up, self.lcd_rows()[int(up[3]) - 1][:16].ljust(16))
        if up == "LCD LINE1":
            row = ("~%d:%s" % (self.menu_page + 1, MENU_PAGES[self.menu_page])) if self.mode == "menu" \
                else self.lcd_rows()[0]
            return "LINE1 [%s]" % row[:16].ljust(16)
        if up == "LCD TRUNK":
            return "TRUNK +" if self.trunk else "TRUNK -"
        # Channel memory: MAnnn selects and reads a channel, the commands after it write it.
        if up.startswith("MA") and up[2:].isdigit():
            self.current_ma = up[2:5]
            c = self.channel1(self.current_ma)
            return "C%s F%s T%s D%s L%s A%s R%s N%s" % (self.current_ma, c["freq"], c["trunk"],
                                                        "N" if c["delay"] != "0" else "F", c["lo"], c["att"],
                                                        c["rec"], c["tone"])
        c = self.channel1(self.current_ma)
        if up.startswith("TA C "):
            n, _, tag = line[5:].partition(" ")
            if tag:
                self.channel1(n)["tag"] = tag[:16]
                return "OK"
            return "TA C %s %s" % (n, self.channel1(n)["tag"].ljust(16))
        if up.startswith("BA C "):
            return "B%s C %s" % ("AN" if self.channel1(line[5:8])["beep"] == "N" else "AF", line[5:8])
        if up[:3] in ("BAN", "BAF") and up[3:6] == " C ":
            self.channel1(line[6:9])["beep"] = up[2]
            return "OK"
        if up == "DL":
            return "DL " + c["delay"]
        if up.startswith("DLN"):
            c["delay"] = line[3:].strip() or "+2"
            return "OK"
        if up == "DLF":
            c["delay"] = "0"
            return "OK"
        if up == "RM":
            return "RM " + c["mode"]
        if up.startswith("RM "):
            c["mode"] = "---" if up[3:] == "AUTO" else up[3:]
            return "OK"
        if up == "ST":
            return "ST " + c["step"] + ("K" if c["step"] != "AUTO" else "")
        if up.startswith("ST "):
            self.pending_step = c["step"] = line[3:].strip()
            return "OK"
        if up.startswith("PM") and len(line) >= 14:
            n = line[2:5]
            ch = self.channel1(n)
            ch["trunk"] = "N" if line[5] == "T" else "F"
            ch["freq"] = line[6:14]
            ch["step"] = self.pending_step
            self.current_ma = n
            return "OK"
        if up[:2] in ("AT", "LO", "AR") and up[2:] in ("N", "F"):
            c[{"AT": "att", "LO": "lo", "AR": "rec"}[up[:2]]] = up[2]
            return "OK"
        if up.startswith("CS") and up[2:].isdigit():
            c["tone"] = up[2:5]
            return "OK"
        if up.startswith("PC "):
            bank = up[3:4]
            if len(up) > 4:
                self.priority[bank] = up[4:7]
                return "OK"
            return "PC %s%s" % (bank, self.priority.get(bank, "000"))
        if up.startswith("TA B "):
            bank, _, tag = line[5:].partition(" ")
            if tag:
                self.settings["TA B " + bank] = "TA B %s %s" % (bank, tag[:16])
                return "OK"
            return self.settings.get("TA B " + bank, "TA B %s " % bank)
        # Other settings: "XX" reads one line, "XX value" writes and is echoed (SB A, IS ABC, CB ...),
        # and a bare "XXN" / "XXF" switches setting XX on or off (LTN, MUF, IDF ...).
        name, _, value = line.partition(" ")
        if value:
            self.settings[name.upper()] = line
            return line
        if len(up) == 3 and up[2] in "NF":
            self.settings[up[:2]] = "%s %s" % (up[:2], up[2])
            return "OK"
        defaults = {"SB": "SB A", "IS": "IS ABCDEFGHIJ"}
        return self.settings.get(up, defaults.get(up, up + " 0"))

    # ---------------------------------------------------------------- entry point

    def handle(self, line):
        self.tick()
        if self.cls == 1:
            return self.command_class1(line)
        if line == "":
            return None
        return self.command_uniden(line)


class Dma:
    """Class-2 (DMA) memory: records in linked chains, as the scanner keeps them.

    Each record is a list of fields as the program numbers them: 0 the record name, 1 its index.
    LINKS gives, per record name, the field of the next record in its chain, of the first record
    of its child chain (with the name of the child chain), and the size of a record.
    """

    LINKS = {"SIN": (14, 15, 60), "GIN": (7, 9, 27), "SIF": (13, 15, 41),
             "CIN": (13, None, 23), "TIN": (9, None, 20), "TFQ": (6, None, 16)}
    WRITE_FROM = {"SIN": 3, "GIN": 3, "SIF": 3, "CIN": 2, "TIN": 2, "TFQ": 2}
    CREATE = {"AST": "SIF", "AGC": "GIN", "AGT": "GIN", "ACC": "CIN", "ACT": "TIN", "ACF": "TFQ"}
    COMMANDS = ["SIH", "MEM", "CSY", "DSY", "TRN", "QSL", "QGL"] + list(LINKS) + list(CREATE)
    TRN_GROUPS = 17                 # field of the first talk-group group in a TRN reply

    def __init__(self):
        self.records = {}           # index -> fields
        self.children = {}          # index -> child indexes in order (systems: their groups/sites)
        self.trunk = {}             # system index -> TRN reply fields, the name first
        self.tgroups = {}           # trunked system index -> its talk-group groups in order
        self.systems = []
        self.quick_off = set()      # ("S", key) system/site and ("G", system, key) group quick keys set off
        self.next_index = 1
        system = self.create("CSY", "CNV")
        self.write(["SIN", system, "County Public Safety"])
        group = self.create("AGC", system)
        self.write(["GIN", group, "Dispatch"])
        for name, mhz, mod in START_CHANNELS:
            self.write(["CIN", self.create("ACC", group), name, freq8(mhz), mod])

    def new(self, name):
        index = str(self.next_index)
        self.next_index += 1
        fields = [name, index] + [""] * (self.LINKS[name][2] - 2)
        self.records[index] = fields
        self.children[index] = []
        return index

    def create(self, cmd, parameter):
        if cmd == "CSY":
            index = self.new("SIN")
            self.records[index][2] = parameter
            self.systems.append(index)
            if parameter != "CNV":
                self.trunk[index] = ["TRN"] + ["0"] * 20
                self.tgroups[index] = []
            return index
        parent = self.records.get(parameter)
        if parent is None:
            return None
        index = self.new(self.CREATE[cmd])
        if cmd == "AGC" or cmd == "AGT":
            self.records[index][2] = "T" if cmd == "AGT" else "C"
        if cmd == "AGT" and parameter in self.tgroups:
            self.tgroups[parameter].append(index)
        else:
            self.children[parameter].append(index)
        return index

    def link(self, chain, field_next):
        """Writes the next-record field of each record of a chain; the last one holds -1."""
        for i, index in enumerate(chain):
            self.records[index][field_next] = chain[i + 1] if i + 1 < len(chain) else "-1"

    def read(self, index):
        fields = list(self.records[index])
        name = fields[0]
        field_next, field_child, _ = self.LINKS[name]
        for chain in [self.systems] + list(self.children.values()) + list(self.tgroups.values()):
            if index in chain:
                fields[field_next] = (chain[chain.index(index) + 1] if chain.index(index) + 1 < len(chain) else "-1")
        if field_child is not None:
            fields[field_child] = (self.children[index] or ["-1"])[0]
        return name + "," + ",".join(fields[2:])

    def write(self, parts):
        fields = self.records[parts[1]]
        field_next, field_child, _ = self.LINKS[parts[0]]
        for offset, value in enumerate(parts[2:]):
            at = self.WRITE_FROM[parts[0]] + offset
            if at in (field_next, field_child):
                continue
            while len(fields) <= at:
                fields.append("")
            fields[at] = value

    def delete(self, index):
        for child in self.children.pop(index, []) + self.tgroups.pop(index, []):
            self.delete(child)
        self.records.pop(index, None)
        self.trunk.pop(index, None)

    def quick_keys(self, records, tag, pages, new=None):
        """Quick key status of the records named (their quick key in field 4, 0-99): pages of ten
        digits in key order 1-9, 0; 0 no record on the key, 1 on, 2 off. New pages set the keys
        that have a record."""
        keys = {int(self.records[r][4]) for r in records if self.records[r][4].isdigit()}
        slots = [(p, i, p * 10 + (i + 1) % 10) for p in range(pages) for i in range(10)]
        if new is not None:
            for p, i, key in slots:
                if key in keys and p < len(new) and i < len(new[p]) and new[p][i] in "12":
                    (self.quick_off.add if new[p][i] == "2" else self.quick_off.discard)(tag + (key,))
            return "OK"
        digits = ["0" if key not in keys else "2" if tag + (key,) in self.quick_off else "1" for _, _, key in slots]
        return ",".join("".join(digits[p * 10:p * 10 + 10]) for p in range(pages))

    def command(self, parts):
        cmd = parts[0].upper()
        if cmd == "QSL":
            sites = [c for s in self.systems for c in self.children[s] if self.records[c][0] == "SIF"]
            return "QSL," + self.quick_keys(self.systems + sites, ("S",), 10, parts[1:] if len(parts) > 1 else None)
        if cmd == "QGL" and len(parts) > 1 and parts[1] in self.systems:
            groups = [c for c in self.children[parts[1]] + self.tgroups.get(parts[1], []) if self.records[c][0] == "GIN"]
            return "QGL," + self.quick_keys(groups, ("G", parts[1]), 1, parts[2:] if len(parts) > 2 else None)
        if cmd == "SIH":
            return "SIH," + (self.systems[0] if self.systems else "-1")
        if cmd == "MEM":
            return "MEM,%d,%d" % (len(self.records) * 100 // 25000, len(self.records))
        if len(parts) < 2:
            return cmd + ",NG"
        if cmd in ("CSY",) or cmd in self.CREATE:
            index = self.create(cmd, parts[1])
            return "%s,%s" % (cmd, index) if index else cmd + ",NG"
        if cmd == "DSY":
            if parts[1] not in self.systems:
                return "DSY,NG"
            self.systems.remove(parts[1])
            self.delete(parts[1])
            return "DSY,OK"
        if cmd == "TRN":
            if parts[1] not in self.trunk:
                return "TRN,NG"
            if len(parts) == 2:
                fields = list(self.trunk[parts[1]])
                while len(fields) <= self.TRN_GROUPS:
                    fields.append("")
                fields[self.TRN_GROUPS] = (self.tgroups[parts[1]] or ["-1"])[0]
                return ",".join(fields)
            self.trunk[parts[1]] = ["TRN"] + parts[2:]
            return "TRN,OK"
        record = self.records.get(parts[1])
        if record is None or record[0] != cmd:
            return cmd + ",NG"
        if len(parts) == 2:
            return self.read(parts[1])
        # A channel or site frequency outside 25-1300 MHz is refused, as the scanner refuses it.
        if cmd in ("CIN", "TFQ") and len(parts) > 3 - (cmd == "TFQ"):
            frq = parts[3 if cmd == "CIN" else 2]
            if not (frq.isdigit() and 250000 <= int(frq) <= 13000000):
                return cmd + ",NG"
        self.write(parts)
        return cmd + ",OK"


def answer(scanner, pending, data):
    """Add received text to the pending buffer; return the replies to its complete lines and the rest."""
    pending += data
    replies = []
    while "\r" in pending:
        line, pending = pending.split("\r", 1)
        line = line.strip("\n")
        reply = scanner.handle(line)
        if reply is not None:
            replies.append(reply + "\r")
    return "".join(replies), pending


def serve_udp(scanner, address, port, verbose):
    sock = socket.socket(socket.AF_INET, socket.SOCK_DGRAM)
    sock.bind((address, port))
    port = sock.getsockname()[1]
    print("scanner stand-in %s (class %d) on udp %s:%d" % (scanner.model, scanner.cls, address, port), flush=True)
    pending = {}
    while True:
        data, peer = sock.recvfrom(65535)
        text = data.decode("latin-1")
        out, pending[peer] = answer(scanner, pending.get(peer, ""), text)
        if verbose:
            print("<- %r\n-> %r" % (text, out), flush=True)
        raw = out.encode("latin-1")
        for i in range(0, len(raw), 1400):
            sock.sendto(raw[i:i + 1400], peer)


def main():
    parser = argparse.ArgumentParser(description="Scanner stand-in for the scanner-control program.")
    parser.add_argument("--model", default="BCD996XT", help="model name answered to MDL (default BCD996XT)")
    parser.add_argument("--address", default="127.0.0.1", help="UDP address to listen on (default 127.0.0.1)")
    parser.add_argument("--port", type=int, default=50536, help="UDP port to listen on (default 50536, the program's URLDataUDPScannerPort; 0 takes a free port, printed once listening)")
    parser.add_argument("--verbose", action="store_true", help="print every exchange")
    args = parser.parse_args()
    scanner = Scanner(args.model)
    serve_udp(scanner, args.address, args.port, args.verbose)


if __name__ == "__main__":
    main()
