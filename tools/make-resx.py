#!/usr/bin/env python3
"""Writes the .resx of each form class (and of My.Resources) under a VB source folder.

The designers read their art through ComponentResourceManager.GetObject("key") cast to a type; the
original .resx files are not in the repository. For every class that creates
ComponentResourceManager(GetType(Class)) this collects, from all of that class's files, the keys it
reads and the type each is cast to, and writes <Class>.resx beside the class's .vb with a blank
placeholder of that type:
  System.Drawing.Image / Bitmap, untyped GetObject  -> blank 16x16 PNG (bytearray.base64)
  System.Drawing.Icon                               -> blank 16x16 icon (bytearray.base64)
  DevExpress.Utils.Svg.SvgImage                     -> an empty <svg/> text (the stand-in's TypeConverter reads it)
  DevExpress.Utils.ImageCollectionStreamer          -> the image count as text (TypeConverter)
  System.Windows.Forms.ImageListStreamer            -> a serialized streamer with as many blank images as the
                                                       designer names with Images.SetKeyName
  GetString                                         -> ""
  System.Drawing.PointF and other types             -> left out (Nothing at run time)
It prints the EmbeddedResource items (LogicalName = the type's full name + ".resources") to add to the project;
a project with non-string entries also needs PackageReference System.Resources.Extensions 8.0.0.

usage: tools/make-resx.py <src-folder> [--force]
"""
import base64
import glob
import os
import re
import struct
import sys
import zlib
from xml.sax.saxutils import escape

W = H = 16


def png_blank():
    def chunk(kind, data):
        return struct.pack('>I', len(data)) + kind + data + struct.pack('>I', zlib.crc32(kind + data) & 0xffffffff)
    raw = b''.join(b'\x00' + b'\x00\x00\x00\x00' * W for _ in range(H))
    return (b'\x89PNG\r\n\x1a\n' + chunk(b'IHDR', struct.pack('>IIBBBBB', W, H, 8, 6, 0, 0, 0))
            + chunk(b'IDAT', zlib.compress(raw)) + chunk(b'IEND', b''))


def ico_blank():
    xor = b'\x00' * (W * H * 4)
    mask = b'\xff\xff\x00\x00' * H          # 1 bit a pixel, rows padded to 4 bytes: all transparent
    dib = struct.pack('<IiiHHIIiiII', 40, W, H * 2, 1, 32, 0, len(xor) + len(mask), 0, 0, 0, 0) + xor + mask
    return struct.pack('<HHH', 0, 1, 1) + struct.pack('<BBBBHHII', W, H, 0, 0, 1, 32, len(dib), 22) + dib


def bmp_strip(count):
    """24-bit BMP holding `count` blank images one under the other (biSizeImage 0, as BI_RGB allows)."""
    row = ((W * 3 + 3) // 4) * 4
    pixels = b'\xff' * (row * H * count)
    info = struct.pack('<IiiHHIIiiII', 40, W, H * count, 1, 24, 0, 0, 0, 0, 0, 0)
    return struct.pack('<2sIHHI', b'BM', 14 + 40 + len(pixels), 0, 0, 54) + info + pixels


def imagelist_streamer(count):
    """BinaryFormatter stream of System.Windows.Forms.ImageListStreamer whose "Data" is the image list format
    read by the Windows Forms deserializer: "MSFt" + run-length pairs of (header + bitmap strip)."""
    header = struct.pack('<2sHHHHHHIH4h', b'IL', 0x101, count, count, 1, W, H, 0xffffffff, 0x0018, -1, -1, -1, -1)
    body = header + bmp_strip(count)
    rle = bytearray()
    for i in range(0, len(body)):
        if rle and rle[-1] == body[i] and rle[-2] < 255:
            rle[-2] += 1
        else:
            rle += bytes((1, body[i]))
    data = b'MSFt' + bytes(rle)

    def lps(s):
        b = s.encode('utf-8')
        n, out = len(b), bytearray()
        while True:
            out.append((n & 0x7f) | (0x80 if n > 0x7f else 0))
            n >>= 7
            if not n:
                break
        return bytes(out) + b
    lib = 'System.Windows.Forms, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089'
    s = struct.pack('<BiiII', 0, 1, -1, 1, 0)                       # header: root 1
    s += struct.pack('<Bi', 12, 2) + lps(lib)                       # BinaryLibrary 2
    s += struct.pack('<Bi', 5, 1) + lps('System.Windows.Forms.ImageListStreamer') + struct.pack('<i', 1) + lps('Data')
    s += bytes((7, 2)) + struct.pack('<i', 2)                       # Data: primitive array of Byte; library 2
    s += struct.pack('<Bi', 9, 3)                                   # member reference to object 3
    s += struct.pack('<BiiB', 15, 3, len(data), 2) + data           # ArraySinglePrimitive Byte[]
    s += bytes((11,))                                               # MessageEnd
    return s


SVG = '<svg xmlns="http://www.w3.org/2000/svg" width="16" height="16"/>'


def entry(key, kind, count=0):
    k = escape(key, {'"': '&quot;'})
    b64 = lambda b: base64.b64encode(b).decode()
    if kind == 'image':
        return ('  <data name="%s" type="System.Drawing.Bitmap, System.Drawing" mimetype="application/x-microsoft.net.object.bytearray.base64">\n'
                '    <value>%s</value>\n  </data>\n' % (k, b64(png_blank())))
    if kind == 'icon':
        return ('  <data name="%s" type="System.Drawing.Icon, System.Drawing" mimetype="application/x-microsoft.net.object.bytearray.base64">\n'
                '    <value>%s</value>\n  </data>\n' % (k, b64(ico_blank())))
    if kind == 'svg':
        return '  <data name="%s" type="DevExpress.Utils.Svg.SvgImage, DevExpress.Stub">\n    <value>%s</value>\n  </data>\n' % (k, escape(SVG))
    if kind == 'ics':
        return '  <data name="%s" type="DevExpress.Utils.ImageCollectionStreamer, DevExpress.Stub">\n    <value>%d</value>\n  </data>\n' % (k, count)
    if kind == 'ils':
        return ('  <data name="%s" type="System.Windows.Forms.ImageListStreamer, System.Windows.Forms" mimetype="application/x-microsoft.net.object.binary.base64">\n'
                '    <value>%s</value>\n  </data>\n' % (k, b64(imagelist_streamer(max(count, 1)))))
    if kind == 'string':
        return '  <data name="%s" xml:space="preserve">\n    <value></value>\n  </data>\n' % k
    raise ValueError(kind)


KINDS = {'system.drawing.image': 'image', 'system.drawing.bitmap': 'image', 'system.drawing.icon': 'icon',
         'devexpress.utils.svg.svgimage': 'svg', 'devexpress.utils.imagecollectionstreamer': 'ics',
         'system.windows.forms.imageliststreamer': 'ils'}

HEAD = '''<?xml version="1.0" encoding="utf-8"?>
<!-- Written by tools/make-resx.py: blank placeholders for the art the designer reads (the original art is not in the repository). -->
<root>
  <resheader name="resmimetype">
    <value>text/microsoft-resx</value>
  </resheader>
  <resheader name="version">
    <value>2.0</value>
  </resheader>
  <resheader name="reader">
    <value>System.Resources.ResXResourceReader, System.Windows.Forms, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089</value>
  </resheader>
  <resheader name="writer">
    <value>System.Resources.ResXResourceWriter, System.Windows.Forms, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089</value>
  </resheader>
'''


def strip_comments(text):
    return '\n'.join(re.sub(r"^(([^\"']|\"[^\"]*\")*)'.*$", r'\1', l) for l in text.splitlines())


def collect(texts):
    """key -> (kind, count) from the GetObject/GetString calls of one class's files."""
    keys, setkey = {}, {}
    for t in texts:
        for m in re.finditer(r'(\w+)\.Images\.SetKeyName\((\d+)', t):
            setkey[m.group(1).lower()] = max(setkey.get(m.group(1).lower(), -1), int(m.group(2)))
    for t in texts:
        for m in re.finditer(r'CType\(\s*resources\.GetObject\("([^"]+)"\)\s*,\s*([\w.]+)\s*\)', t):
            kind = KINDS.get(m.group(2).lower())
            if kind is None:
                print('  left out %s (%s)' % (m.group(1), m.group(2)), file=sys.stderr)
                continue
            keys[m.group(1)] = kind
        for m in re.finditer(r'resources\.GetObject\("([^"]+)"\)', t):
            if not re.search(r'CType\(\s*$', t[max(0, m.start() - 20):m.start()]):
                keys.setdefault(m.group(1), 'image')
        for m in re.finditer(r'resources\.GetString\("([^"]+)"\)', t):
            keys.setdefault(m.group(1), 'string')
    out = {}
    for k, kind in keys.items():
        owner = k.split('.')[0].lower()
        out[k] = (kind, setkey.get(owner, -1) + 1)
    return out


def write(path, keys, force):
    if os.path.exists(path) and not force:
        print('  exists, kept: %s (use --force to rewrite)' % path, file=sys.stderr)
        return
    with open(path, 'w', encoding='utf-8', newline='\r\n') as f:
        f.write(HEAD)
        for k in sorted(keys):
            f.write(entry(k, *keys[k]))
        f.write('</root>\n')


def main(argv):
    if not argv or argv[0].startswith('-'):
        print(__doc__)
        return 2
    src, force = argv[0], '--force' in argv
    proj = (glob.glob(os.path.join(src, '*.vbproj')) + glob.glob(os.path.join(src, '..', '*.vbproj')))
    root = ''
    if proj:
        m = re.search(r'<RootNamespace>([^<]+)</RootNamespace>', open(proj[0], encoding='utf-8-sig').read())
        root = m.group(1) if m else os.path.splitext(os.path.basename(proj[0]))[0]
    files = {}
    for p in glob.glob(os.path.join(src, '**', '*.vb'), recursive=True):
        if os.sep + 'obj' + os.sep in p or os.sep + 'bin' + os.sep in p:
            continue
        files[p] = strip_comments(open(p, encoding='utf-8-sig', errors='replace').read())
    classes = {}
    for p, t in files.items():
        for m in re.finditer(r'ComponentResourceManager\(GetType\((\w+)\)\)', t):
            classes.setdefault(m.group(1).lower(), m.group(1))
    items = []
    for low, cls in sorted(classes.items()):
        mine = [p for p, t in files.items() if re.search(r'^\s*(Partial\s+)?(Public\s+|Friend\s+)?(Partial\s+)?Class\s+%s\b' % re.escape(cls), t, re.I | re.M)]
        if not mine:
            print('  no file declares class %s' % cls, file=sys.stderr)
            continue
        cls = re.search(r'Class\s+(%s)\b' % re.escape(cls), files[mine[0]], re.I).group(1)   # as declared
        code = [p for p in mine if not p.lower().endswith('.designer.vb')]
        base = sorted(code or mine, key=len)[0]
        name = re.sub(r'(\.designer)?\.vb$', '', os.path.basename(base), flags=re.I)
        if code:
            name = re.sub(r'\.\d+$', '', name)
        ns = re.search(r'^\s*Namespace\s+([\w.]+)', files[base], re.M)
        full = '.'.join(x for x in (root, ns.group(1) if ns else '', cls) if x)
        path = os.path.join(os.path.dirname(base), name + '.resx')
        keys = collect([files[p] for p in mine])
        write(path, keys, force)
        items.append((os.path.relpath(path, src), full, len(keys)))
    for p, t in files.items():                       # My.Resources (Resources.Designer.vb)
        m = re.search(r'ResourceManager\("([^"]+)"', t)
        if not m or not p.lower().endswith('resources.designer.vb'):
            continue
        keys = {}
        for pm in re.finditer(r'Property\s+\w+\(\)\s+As\s+([\w.]+)\s+Get\s+Dim obj As Object = ResourceManager\.GetObject\("([^"]+)"', t):
            kind = KINDS.get(pm.group(1).lower())
            if kind:
                keys[pm.group(2)] = (kind, 0)
        for pm in re.finditer(r'ResourceManager\.GetString\("([^"]+)"', t):
            keys[pm.group(1)] = ('string', 0)
        path = os.path.join(os.path.dirname(p), 'Resources.resx')
        write(path, keys, force)
        items.append((os.path.relpath(path, src), m.group(1), len(keys)))
    print('  <ItemGroup>')
    for p, full, n in sorted(items):
        print('    <EmbeddedResource Update="%s" LogicalName="%s.resources" />  <!-- %d entries -->' % (p.replace('/', '\\'), full, n))
    print('  </ItemGroup>')
    return 0


if __name__ == '__main__':
    sys.exit(main(sys.argv[1:]))
