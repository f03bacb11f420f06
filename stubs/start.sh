# Starts the program as a DJ would, with its stand-ins, in a working folder of its own
# (default ./run beside the checkout's build): bash stubs/start.sh [working folder]
ROOT="$(cd "$(dirname "$0")/.." && pwd)"
WORK="$(mkdir -p "${1:-$ROOT/run}" && cd "${1:-$ROOT/run}" && pwd)"
CLOUD_PORT="${CLOUD_PORT:-8888}"
source "$ROOT/stubs/env.sh"
cd "$WORK"
mono "$BUILD/app/SelvaLia.exe"
kill $CLOUD_PID $XVFB_PID 2>/dev/null
