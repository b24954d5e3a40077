#!/usr/bin/env bash
# Builds and starts the program against the stand-in headend (stubs/README.md): the stand-in
# serves headends 1-2 on 127.0.0.1:11221-11222 and, through socat, as serial port /dev/ttyUSB0.
set -e
cd "$(dirname "$0")"
dotnet build src/DH8TwinProgrammer.vbproj -nologo -v q
dotnet build stubs/Headend/Headend.vbproj -nologo -v q
export Temp="${Temp:-/tmp/dh8twin}" MONO_IOMAP=all LANG=de_DE.UTF-8 PATH="$PWD/stubs:$PATH"
mkdir -p "$Temp" /fileserver.example/DH8TWINQAM/DH8TWINQAM/bin/Release
# Settings: the Wifi adapter's address, the adapter search address and the server point here.
for k in RemoteIP SearchIP ServerIPName; do
  python3 - "$k" <<'PY'
import os, sys, xml.etree.ElementTree as ET
d = os.path.expanduser("~/.mono/registry/CurrentUser/software/dh8twinqam"); os.makedirs(d, exist_ok=True)
f = os.path.join(d, "values.xml")
root = ET.parse(f).getroot() if os.path.exists(f) else ET.Element("values")
v = next((e for e in root if e.get("name") == sys.argv[1]), None)
if v is None: v = ET.SubElement(root, "value", name=sys.argv[1])
v.set("type", "string"); v.text = "127.0.0.1"
ET.ElementTree(root).write(f)
PY
done
mono stubs/Headend/bin/Headend.exe & stand=$!
cc -shared -fPIC -o "$Temp/libmodemlines.so" stubs/serial/modemlines.c -ldl
sleep 1
(while kill -0 $stand 2>/dev/null; do socat pty,link=/dev/ttyUSB0,raw,echo=0 tcp:127.0.0.1:11221; sleep 1; done) & serial=$!
trap 'kill $stand $serial 2>/dev/null' EXIT
cd src/bin
if [ -n "${DISPLAY:-}" ]; then run=""; else run="xvfb-run -a"; fi
LD_PRELOAD="$Temp/libmodemlines.so" $run mono DH8TwinProgrammer.exe
