#!/usr/bin/env python3
"""Stand-in for a wireless serial module (RC35, RC36, RP29) on a serial port.

It opens a pseudo-terminal, links the port name (COM7) in the program's working folder to its
slave side, lists the port in Mono's registry folder ($MONO_REGISTRY_PATH) as Windows lists serial
ports under HKLM\\HARDWARE\\DEVICEMAP\\SERIALCOMM, and answers the module protocol from a memory
of 0x64 bytes: RREG reads it, WREG writes it, SVCR keeps the settings, RSTSYS goes back to the
kept settings. Numbers are big-endian for RC35 and RC36 V1, little-endian for the others.

    python3 stubs/module.py COM7 RC35 V2.0 coordinator 0001 [--dir FOLDER]

The role is coordinator, router or repeater, or a firmware version in hex (21A7).
"""
import argparse, fcntl, os, pty, re, select, signal, struct, sys, tty

SIZE = 0x64
ROLES = {"coordinator": 0x21A7, "router": 0x23A7, "repeater": 0x23A7}


def checksum(data):
    return "%02X" % (-sum(data) & 0xFF)


def initial_memory(model, version, firmware, serial):
    order = ">" if model in ("RC35", "RC36") and version.startswith("V1.") else "<"
    text = lambda s, n: s.encode("ascii")[:n].ljust(n, b"\0")
    mem = text(model, 16) + text(version, 8) + text(serial, 4) + bytes(4) + text("Module " + serial, 20)
    mem += bytes([1, 1, 0, 0, 0, 0, 0, 0])                       # 9600 8N1, RS485, no buffer
    mem += struct.pack(order + "If4B", 64, 3.5, 0, 0x0D, 0x0A, 1)  # packet block
    low_serial = int.from_bytes(text(serial, 4), "big")
    mem += struct.pack(order + "6IH2B", 0, 0, low_serial, 0x0013A200, 1, 0, firmware, 1,
                       1 if firmware >> 8 == 0x21 else 0)
    assert len(mem) == SIZE
    return bytearray(mem)


class Module:
    def __init__(self, memory):
        self.memory = memory
        self.saved = bytearray(memory)

    def answer(self, line):
        cmd = line[3:] if line.startswith("#01") else line
        if cmd == "SVCR":
            self.saved = bytearray(self.memory)
            return "SVCR>OK"
        if cmd == "RSTSYS":
            self.memory = bytearray(self.saved)
            return "RSTSYS>OK"
        m = re.fullmatch(r"RREG([0-9A-F]{4})([0-9A-F]{4})", cmd)
        if m:
            addr, count = int(m[1], 16), int(m[2], 16)
            if addr + count > SIZE:
                return "REG>ERR"
            data = self.memory[addr:addr + count]
            return "REG>" + data.hex().upper() + checksum(data)
        m = re.fullmatch(r"WREG((?:[0-9A-F]{2})+)", cmd)
        if m:
            body = bytes.fromhex(m[1])
            addr, count = struct.unpack(">HH", body[:4]) if len(body) >= 4 else (SIZE, 0)
            if sum(body) & 0xFF or len(body) != 4 + count + 1 or addr + count > SIZE:
                return "REG>ERR"
            self.memory[addr:addr + count] = body[4:4 + count]
            return "REG>OK"
        return "ERR"


def register(path, port, add):
    """Adds or removes the port in Mono's registry file of SERIALCOMM values."""
    folder = os.path.join(path, "LocalMachine", "hardware", "devicemap", "serialcomm")
    os.makedirs(folder, exist_ok=True)
    with open(os.path.join(folder, ".lock"), "w") as lock:
        fcntl.flock(lock, fcntl.LOCK_EX)
        values = os.path.join(folder, "values.xml")
        entries = re.findall(r"<value [^>]*>[^<]*</value>", open(values).read()) if os.path.exists(values) else []
        entries = [e for e in entries if ">%s<" % port not in e]
        if add:
            entries.append('<value name="\\Device\\Serial_%s" type="string">%s</value>' % (port, port))
        with open(values, "w") as f:
            f.write("<values>" + "".join(entries) + "</values>")


def main():
    parser = argparse.ArgumentParser(description="Wireless serial module stand-in")
    for name in ("port", "model", "version", "role", "serial"):
        parser.add_argument(name)
    parser.add_argument("--dir", default=".", help="the program's working folder")
    args = parser.parse_args()
    firmware = ROLES.get(args.role.lower()) or int(args.role, 16)
    registry = os.environ["MONO_REGISTRY_PATH"]
    module = Module(initial_memory(args.model, args.version, firmware, args.serial))

    master, slave = pty.openpty()
    tty.setraw(slave)
    link = os.path.join(args.dir, args.port)
    if os.path.lexists(link):
        os.remove(link)
    os.symlink(os.ttyname(slave), link)
    register(registry, args.port, True)
    signal.signal(signal.SIGTERM, lambda *_: sys.exit(0))
    print("%s %s %s on %s" % (args.model, args.version, args.serial, args.port), flush=True)
    try:
        buffer = b""
        while True:
            select.select([master], [], [])
            buffer += os.read(master, 4096)
            while b"\r" in buffer:
                line, buffer = buffer.split(b"\r", 1)
                os.write(master, (module.answer(line.decode("ascii", "replace").strip()) + "\r").encode())
    finally:
        register(registry, args.port, False)
        os.remove(link)


if __name__ == "__main__":
    main()
