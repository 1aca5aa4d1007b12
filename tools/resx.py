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
# An ImageListStreamer of 8 blank 16x16 images (no designer names an index above 5), serialized by
# Mono's BinaryFormatter: ImageList.Images.SetKeyName(i, ...) needs the images to be there.
STREAM = ("AAEAAAD/////AQAAAAAAAAAMAgAAAFdTeXN0ZW0uV2luZG93cy5Gb3JtcywgVmVyc2lvbj00LjAuMC4wLCBDdWx0dXJlPW5ldXRyYWwsIFB1YmxpY0tleVRva2VuPWI3N2E1YzU2MTkzNGUwODkFAQAAACZTeXN0ZW0uV2luZG93cy5Gb3Jtcy5JbWFnZUxpc3RTdHJlYW1lcgEAAAAERGF0YQcCAgAAAAkDAAAADwMAAADGAAAAAk1TRnQBSQFMAgEBCAEAAQgBAAEEAQABEAEAARABAAT/ASEBAAj/AUIBTQE2ASAGAAE2AwABKAMAAUADAAEgAwABAQEAASAJAAHEAQ4CAAHEAQ7/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8AKgABQgFNAT4BAQYAAT4DAAEoAwABQAMAASADAAEBAQABAQkAAcQBDgIAAcQBDg0A//8G/ws=")
STREAMBLOB = '  <data name="{0}" mimetype="application/x-microsoft.net.object.binary.base64"><value>{1}</value></data>\n'


CLASS = re.compile(r"^\s*(?:Partial\s+|Public\s+|Friend\s+)*Class\s+(\w+)", re.M | re.I)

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
    for key in re.findall(r'resources\.GetObject\("([^"]+)"\)\s*,\s*System\.Windows\.Forms\.ImageListStreamer\)', text):
        if key not in seen:
            seen.add(key)
            out += STREAMBLOB.format(key, STREAM)
    for key in re.findall(r'resources\.GetString\("([^"]+)"\)', text):
        if key not in seen:
            seen.add(key)
            out += '  <data name="{0}" xml:space="preserve"><value></value></data>\n'.format(key)
    target = os.path.join(folder, name + ".resx")
    open(target, "w", encoding="utf-8").write(out + "</root>\n")
    print(target, len(seen))
