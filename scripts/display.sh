# Sourced: points DISPLAY at a running X server, starting Xvfb on :99 when there is none.
if [ -z "${DISPLAY:-}" ] || ! xdpyinfo >/dev/null 2>&1; then
  export DISPLAY=:99
  if ! xdpyinfo >/dev/null 2>&1; then
    Xvfb :99 -screen 0 1366x768x24 >/dev/null 2>&1 &
    sleep 2
  fi
fi
export MONO_IOMAP=all
export FONTCONFIG_FILE="$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)/fonts.conf"
