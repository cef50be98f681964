#!/bin/bash
# Starts the REST stand-in (stubs/RestServer) and BradeDex under Mono. Before that it points the
# EndPoint setting at the stand-in, unless it already points at this machine, and gives the
# program the device's \Temp folder, its print tools (stubs/PowerTools) and the font file fonts.conf.
set -euo pipefail
cd "$(dirname "$0")"
PORT=${PORT:-8090}

dotnet build -v q stubs/RestServer/RestServer.vbproj
dotnet build -v q stubs/PowerTools/PowerTools.vbproj
dotnet build -v q src/BradeDex.vbproj
mkdir -p /Temp "/Program Files/Power Tools"
for tool in IrDAPrintCE BTPrint; do
    cp stubs/PowerTools/bin/Debug/net48/PowerTools.exe "/Program Files/Power Tools/$tool.exe"
done

python3 - "$HOME/.mono/registry/CurrentUser/software/bradedex/values.xml" "http://127.0.0.1:$PORT/" <<'PY'
import os, re, sys
path, url = sys.argv[1:]
text = open(path).read() if os.path.exists(path) else "<values>\n</values>\n"
text = text.replace("<values/>", "<values>\n</values>")
found = re.search(r'<value name="EndPoint"\s+type="string">([^<]*)</value>', text)
if found and re.match(r"http://(127\.0\.0\.1|localhost)[:/]", found.group(1)):
    sys.exit()
text = re.sub(r'<value name="EndPoint"\s+type="string">[^<]*</value>\n?', "", text)
text = text.replace("</values>", '<value name="EndPoint" type="string">%s</value>\n</values>' % url)
os.makedirs(os.path.dirname(path), exist_ok=True)
open(path, "w").write(text)
PY

mono stubs/RestServer/bin/Debug/net48/RestServer.exe "$PORT" &
server=$!
trap 'kill $server' EXIT
sleep 1
FONTCONFIG_FILE=$PWD/fonts.conf http_proxy=http://127.0.0.1:$PORT MONO_IOMAP=all mono src/bin/Debug/net48/BradeDex.exe
