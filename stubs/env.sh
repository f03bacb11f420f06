# Builds the program, its stand-ins and tests, and brings up what they need on this machine:
# the Windows stand-in library, the cloud stand-in (as HTTP proxy, with its local CA trusted in
# Mono), the CUPS PDF printer and, without a display, Xvfb. Sourced by stubs/start.sh and tests/run.sh.
# Uses: ROOT (checkout), WORK (the working folder), CLOUD_PORT.
set -e
BUILD="${BUILD:-$ROOT/build}"
dotnet build "$ROOT/tests/SelvaLia.Tests/SelvaLia.Tests.vbproj" -o "$BUILD/app" -nologo -v q -clp:ErrorsOnly || exit 1
dotnet build "$ROOT/stubs/cloud/Cloud.vbproj" -o "$BUILD/cloud" -nologo -v q -clp:ErrorsOnly || exit 1
dotnet build "$ROOT/stubs/screen/GameScreen.vbproj" -o "$BUILD/screen" -nologo -v q -clp:ErrorsOnly || exit 1
(cd "$BUILD/screen" && mkbundle --simple --deps -o GameScreen.bundle GameScreen.exe --machine-config /etc/mono/4.5/machine.config --config /etc/mono/config >/dev/null)
gcc -shared -fPIC -O2 -o "$ROOT/stubs/windows/libkernel32.so" "$ROOT/stubs/windows/windows.c" -ldl
bash "$ROOT/stubs/cloud/certs.sh" "$BUILD/certs" >/dev/null

# The printer: cups-pdf as the default destination; pages land under ~/PDF.
if command -v cupsd >/dev/null; then
    pgrep -x cupsd >/dev/null || cupsd
    lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -E -v cups-pdf:/ -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd 2>/dev/null || lpadmin -p PDF -E -v cups-pdf:/
    lpadmin -d PDF
fi

if [ -z "$DISPLAY" ]; then
    for n in $(seq 90 120); do [ -e /tmp/.X11-unix/X$n ] || break; done
    Xvfb :$n -screen 0 1600x1200x24 -dpi 144 >/dev/null 2>&1 &
    XVFB_PID=$!
    export DISPLAY=:$n
    sleep 1
fi

mkdir -p "$WORK/cloud"
mono "$BUILD/cloud/CloudStandIn.exe" "$CLOUD_PORT" "$BUILD/certs/server.pfx" "$WORK/cloud" > "$WORK/cloud/log.txt" 2>&1 &
CLOUD_PID=$!
export http_proxy="http://127.0.0.1:$CLOUD_PORT" https_proxy="http://127.0.0.1:$CLOUD_PORT" no_proxy="localhost,127.0.0.1"
export PATH="$ROOT/stubs/bin:$PATH" LANG=en_US.UTF-8
export LD_LIBRARY_PATH="$ROOT/stubs/windows" LD_PRELOAD="$ROOT/stubs/windows/libkernel32.so"
# The game screen program at the path the WebBrowser setting names by default.
mkdir -p "$WORK/C:/Program Files (x86)/DJ Bingo"
cp "$BUILD/screen/GameScreen.bundle" "$WORK/C:/Program Files (x86)/DJ Bingo/GameScreen.exe"
set +e
