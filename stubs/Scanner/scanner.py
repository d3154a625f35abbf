#!/usr/bin/env python3
"""Stand-in for the radio scanner on the far end of the serial cable (the device is not rebuilt here).

Opens one end of a pty pair (made by socat, see start.sh) and answers the remote commands the program sends, one line
"CMD,field,...\r" each, with "CMD,<answer>" / "CMD,OK", "CMD,NG" (memory commands outside program mode) or "CMD,ERR":
  PRG / EPG            enter / leave program mode            CLR           clear all systems
  SIH                  index of the first system (-1: none)  CSY,type      create a system -> its index
  AST,sys AGC,sys AGT,sys  append a site / group -> index    ACC,grp ACT,grp ACF,site  append channel / TGID / frequency
  SIN SIF GIN CIN TIN TFQ,index[,fields...]  set a record's fields (-> OK) or get them, followed by the indexes of
                       its lists' heads (SIN: sites, groups; SIF: frequencies; GIN: channels) and of the next record
  DSY,index            delete a system
  BLT KBP CNT VOL SQL BSV PRI OMS WXS[,fields]  get / set (program mode) the scanner's own settings
  GLG                  what it receives: frequency (8 digits, 100 Hz), modulation, TGID, system, group, channel, state
  KEY,key,P            a key: S scan, H hold, > / < step 12.5 kHz
What it is programmed with stays in memory (and in --store FILE when given). Usage:
  scanner.py PORT [--freq 154.4300] [--tgid 1234] [--store FILE]
"""
import json, os, sys, time

SETTINGS = {"BLT": ["AO", "RED", "1"], "KBP": ["5", "0", "0"], "CNT": ["8"], "VOL": ["5"], "SQL": ["3"], "BSV": ["1", "10"],
            "PRI": ["0", "2", "1"], "OMS": ["", "", "", ""], "WXS": ["0"]}
APPEND = {"AST": ("SYS", "sites", "SITE"), "AGC": ("SYS", "groups", "GRP"), "AGT": ("SYS", "groups", "GRP"),
          "ACC": ("GRP", "items", "CIN"), "ACT": ("GRP", "items", "TIN"), "ACF": ("SITE", "items", "TFQ")}
RECORD = {"SIN": ("SYS", ["sites", "groups"]), "SIF": ("SITE", ["items"]), "GIN": ("GRP", ["items"]),
          "CIN": ("CIN", []), "TIN": ("TIN", []), "TFQ": ("TFQ", [])}


class Scanner:
    def __init__(self, freq, tgid, store):
        self.store, self.prg, self.hold = store, False, False
        self.freq, self.tgid = freq, tgid
        self.mem = {"next": 1, "recs": {}, "systems": [], "settings": SETTINGS}
        if store and os.path.exists(store):
            with open(store) as f:
                self.mem = json.load(f)

    def rec(self, idx, kind):
        r = self.mem["recs"].get(str(idx))
        if r is None or r["kind"] != kind:
            raise KeyError(idx)
        return r

    def new(self, kind, owner_list):
        idx = self.mem["next"]
        self.mem["next"] += 1
        self.mem["recs"][str(idx)] = {"kind": kind, "fields": [], "sites": [], "groups": [], "items": []}
        owner_list.append(idx)
        return str(idx)

    def drop(self, idx):
        r = self.mem["recs"].pop(str(idx))
        for child in r["sites"] + r["groups"] + r["items"]:
            self.drop(child)

    def where(self, kind, value):
        """System, group and channel names of the programmed channel / TGID with this value, if any."""
        for s in self.mem["systems"]:
            sr = self.mem["recs"][str(s)]
            for g in sr["groups"]:
                gr = self.mem["recs"][str(g)]
                for c in gr["items"]:
                    cr = self.mem["recs"][str(c)]
                    if cr["kind"] == kind and len(cr["fields"]) > 1 and cr["fields"][1] == value:
                        return [sr["fields"][0], gr["fields"][0], cr["fields"][0]]
        return ["", "", ""]

    def answer(self, line):
        f = line.split(",")
        cmd, args = f[0], f[1:]
        mem = self.mem
        if cmd == "PRG" or cmd == "EPG":
            self.prg = cmd == "PRG"
            return "OK"
        if cmd == "GLG":
            if self.tgid:
                return ",".join(["", "FM", self.tgid] + self.where("TIN", self.tgid) + ["HOLD" if self.hold else "SCAN"])
            return ",".join([self.freq, "FM", ""] + self.where("CIN", self.freq) + ["HOLD" if self.hold else "SCAN"])
        if cmd == "KEY":
            key = args[0] if args else ""
            if key in ("S", "H"):
                self.hold = key == "H"
            elif key in (">", "<") and not self.tgid:
                self.freq = "%08d" % (int(self.freq) + (125 if key == ">" else -125))
            else:
                return "ERR"
            return "OK"
        if cmd in mem["settings"]:
            if not args:
                return ",".join(mem["settings"][cmd])
            if not self.prg:
                return "NG"
            if len(args) != len(mem["settings"][cmd]):
                return "ERR"
            mem["settings"][cmd] = args
            return "OK"
        if cmd == "SIH":
            return str(mem["systems"][0]) if mem["systems"] else "-1"
        if cmd not in ("CLR", "CSY", "DSY") and cmd not in APPEND and cmd not in RECORD:
            return "ERR"
        if not self.prg:
            return "NG"
        if cmd == "CLR":
            for s in list(mem["systems"]):
                self.drop(s)
            mem["systems"] = []
            return "OK"
        if not args:
            return "ERR"
        if cmd == "CSY":
            idx = self.new("SYS", mem["systems"])
            mem["recs"][idx]["type"] = args[0]
            return idx
        if cmd == "DSY":
            self.rec(args[0], "SYS")
            mem["systems"].remove(int(args[0]))
            self.drop(args[0])
            return "OK"
        if cmd in APPEND:
            owner, lst, kind = APPEND[cmd]
            return self.new(kind, self.rec(args[0], owner)[lst])
        kind, heads = RECORD[cmd]
        r = self.rec(args[0], kind)
        if len(args) > 1:
            r["fields"] = args[1:]
            return "OK"
        siblings = mem["systems"] if kind == "SYS" else next(
            o[lst] for o in mem["recs"].values() for lst in ("sites", "groups", "items") if int(args[0]) in o[lst])
        pos = siblings.index(int(args[0]))
        fwd = str(siblings[pos + 1]) if pos + 1 < len(siblings) else "-1"
        out = ([r["type"]] if kind == "SYS" else []) + r["fields"]
        return ",".join(out + [str(r[h][0]) if r[h] else "-1" for h in heads] + [fwd])

    def serve(self, port):
        fd = os.open(port, os.O_RDWR | os.O_NOCTTY)
        buf = b""
        while True:
            try:
                data = os.read(fd, 4096)
            except OSError:  # the program's end is closed: wait for it to open again
                data = b""
            if not data:
                time.sleep(0.05)
                continue
            buf += data
            while b"\r" in buf:
                line, buf = buf.split(b"\r", 1)
                line = line.decode("ascii", "replace").strip()
                if not line:
                    continue
                try:
                    reply = self.answer(line)
                except (KeyError, ValueError, IndexError, StopIteration):
                    reply = "ERR"
                if self.store and reply != "ERR":
                    with open(self.store, "w") as f:
                        json.dump(self.mem, f)
                os.write(fd, (line.split(",")[0] + "," + reply + "\r").encode("ascii", "replace"))


def main(argv):
    port, opts = argv[0], dict(zip(argv[1::2], argv[2::2]))
    freq = "%08d" % round(float(opts.get("--freq", "154.4300")) * 10000)
    Scanner(freq, opts.get("--tgid", ""), opts.get("--store")).serve(port)


if __name__ == "__main__":
    main(sys.argv[1:])
