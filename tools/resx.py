#!/usr/bin/env python3
"""Writes a .resx beside each given designer file, with blank placeholder art for every
image and icon that its InitializeComponent reads through resources.GetObject/GetString.
The first commit holds no .resx files; the designers can't load without them.
Usage: python3 tools/resx.py path/Frm_x.Designer.vb [...]
The keys of all the pieces of the file's class in its folder are gathered into <Class>.resx."""
import base64, re, struct, sys, zlib, os

def png():
    raw = b"\x00\xff\xff\xff\x00"  # one transparent pixel, RGBA
    def chunk(t, d):
        return struct.pack(">I", len(d)) + t + d + struct.pack(">I", zlib.crc32(t + d) & 0xffffffff)
    return (b"\x89PNG\r\n\x1a\n" + chunk(b"IHDR", struct.pack(">IIBBBBB", 1, 1, 8, 6, 0, 0, 0))
            + chunk(b"IDAT", zlib.compress(raw)) + chunk(b"IEND", b""))

def ico():
    w = h = 16
    xor = b"\x00" * (w * h * 4)
    andmask = b"\x00" * (4 * h)
    bmp = struct.pack("<IiiHHIIiiII", 40, w, h * 2, 1, 32, 0, len(xor) + len(andmask), 0, 0, 0, 0) + xor + andmask
    return struct.pack("<HHH", 0, 1, 1) + struct.pack("<BBBBHHII", w, h, 0, 0, 1, 32, len(bmp), 22) + bmp

HEAD = """<?xml version="1.0" encoding="utf-8"?>
<root>
  <resheader name="resmimetype"><value>text/microsoft-resx</value></resheader>
  <resheader name="version"><value>2.0</value></resheader>
  <resheader name="reader"><value>System.Resources.ResXResourceReader, System.Windows.Forms, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089</value></resheader>
  <resheader name="writer"><value>System.Resources.ResXResourceWriter, System.Windows.Forms, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089</value></resheader>
  <assembly alias="System.Drawing" name="System.Drawing, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a" />
"""
BLOB = '  <data name="{0}" type="System.Drawing.{1}, System.Drawing" mimetype="application/x-microsoft.net.object.bytearray.base64"><value>{2}</value></data>\n'
ART = {"Image": base64.b64encode(png()).decode(), "Icon": base64.b64encode(ico()).decode()}

# An ImageList's ImageStream: a serialized ImageListStreamer ("MSFt" + run-length coded list
# header and a blank 32-bit strip of 16x16 images), as many images as the designer names
# through Images.SetKeyName, so that SetKeyName finds them.
def imagestream(n, cx=16, cy=16):
    prefix = (bytes.fromhex("0001000000FFFFFFFF01000000000000000C0200000057")
              + b"System.Windows.Forms, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089"
              + bytes.fromhex("050100000026") + b"System.Windows.Forms.ImageListStreamer"
              + bytes.fromhex("01000000044461746107020200000009030000000F03000000"))
    cols = 4
    w, h = cols * cx, max(1, (n + cols - 1) // cols) * cy
    pixels = b"\x00" * (w * h * 4)
    bmp = (b"BM" + struct.pack("<IHHI", 54, 0, 0, 54)
           + struct.pack("<IiiHHIIiiII", 40, w, h, 1, 32, 0, len(pixels), 0, 0, 0, 0) + pixels)
    raw = struct.pack("<HHHHHHHIH4h", 0x4C49, 0x101, n, n, cols, cx, cy, 0, 0x21, -1, -1, -1, -1) + bmp
    enc, i = bytearray(), 0
    while i < len(raw):
        j = i
        while j < len(raw) and j - i < 255 and raw[j] == raw[i]:
            j += 1
        enc += bytes([j - i, raw[i]])
        i = j
    data = b"MSFt" + bytes(enc)
    return base64.b64encode(prefix + struct.pack("<i", len(data)) + b"\x02" + data + b"\x0b").decode()

CLASS = re.compile(r"^\s*(?:<[^>]*>\s*)?(?:Partial\s+|Public\s+|Friend\s+)*Class\s+(\w+)", re.M | re.I)

def read(path):
    return open(path, encoding="utf-8-sig", errors="replace").read()

for designer in sys.argv[1:]:
    folder = os.path.dirname(designer) or "."
    name = CLASS.search(read(designer)).group(1)
    text = "".join(read(os.path.join(folder, f)) for f in sorted(os.listdir(folder))
                   if f.lower().endswith(".vb") and any(c.lower() == name.lower() for c in CLASS.findall(read(os.path.join(folder, f)))))
    out = HEAD
    seen = set()
    for key, kind in re.findall(r'resources\.GetObject\("([^"]+)"\)\s*,\s*System\.Drawing\.(Image|Icon)\)', text):
        if key not in seen:
            seen.add(key)
            out += BLOB.format(key, "Bitmap" if kind == "Image" else "Icon", ART[kind])
    for key in re.findall(r'resources\.GetObject\("([^"]+\.ImageStream)"\)', text):
        if key not in seen:
            seen.add(key)
            owner = key[:-len(".ImageStream")]
            n = len(set(re.findall(r'Me\.' + re.escape(owner) + r'\.Images\.SetKeyName\((\d+)', text))) or 1
            out += '  <data name="{0}" mimetype="application/x-microsoft.net.object.binary.base64"><value>{1}</value></data>\n'.format(key, imagestream(n))
    for key in re.findall(r'resources\.GetString\("([^"]+)"\)', text):
        if key not in seen:
            seen.add(key)
            out += '  <data name="{0}" xml:space="preserve"><value></value></data>\n'.format(key)
    target = os.path.join(folder, name + ".resx")
    open(target, "w", encoding="utf-8").write(out + "</root>\n")
    print(target, len(seen))
