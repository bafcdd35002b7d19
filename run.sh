#!/usr/bin/env bash
# Installs what is missing, builds, then runs every test or starts one part, under Xvfb where no display is given:
#   bash run.sh test
#   bash run.sh MultiClickApp mcb5   |   bash run.sh MultiClickPad mcb5   |   bash run.sh AppClickCounter
set -euo pipefail
cd "$(dirname "$0")"

missing=""
for p in mono-complete xvfb xdotool x11-utils fonts-droid-fallback python3; do
  dpkg -s "$p" >/dev/null 2>&1 || missing="$missing $p"
done
if [ -n "$missing" ]; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $missing >/dev/null
fi

started=""
trap 'kill $started 2>/dev/null || true' EXIT
if [ -z "${DISPLAY:-}" ]; then
  export DISPLAY=:99
  if [ ! -e /tmp/.X11-unix/X99 ]; then
    Xvfb :99 -screen 0 1280x1024x24 >/dev/null 2>&1 & started="$started $!"
    sleep 1
  fi
fi

# The NTP stand-in, for the two server names that the time sync asks
ntp_stub() {
  grep -q "ntp.nict.jp" /etc/hosts || echo "127.0.0.1 ntp.nict.jp time.windows.com" >> /etc/hosts
  python3 stubs/ntp_server.py & started="$started $!"
  sleep 1
}

part=${1:-}
case "$part" in
  test)
    dotnet build tests -nologo -v q
    grep -q "ntp.nict.jp" /etc/hosts || echo "127.0.0.1 ntp.nict.jp time.windows.com" >> /etc/hosts
    dotnet test tests --no-build --filter "Category=NoNtpServer"   # the sync failures, with no server answering
    ntp_stub
    dotnet test tests --no-build --filter "Category!=NoNtpServer"
    ;;
  MultiClickApp) project=001_MultiClickApp/src/MultiClickApp.vbproj ;;
  MultiClickPad) project=002_MultiClickPad/src/MultiClickPad.csproj ;;
  AppClickCounter) project=003_AppClickCounter/src/AppClickCounter.vbproj ;;
  *) echo "usage: bash run.sh test | MultiClickApp mcb5 | MultiClickPad mcb5 | AppClickCounter" >&2; exit 2 ;;
esac
if [ "$part" != test ]; then
  dotnet build "$project" -nologo -v q
  [ "$part" != MultiClickApp ] || ntp_stub
  mono "$(dirname "$project")/bin/Debug/net48/$part.exe" "${@:2}"
fi
