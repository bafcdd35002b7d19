#!/usr/bin/env bash
# Installs what is missing, builds, then runs every test or starts one part, under a new Xvfb where no display is given:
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
  number=$(mktemp)
  Xvfb -displayfd 3 -screen 0 1280x1024x24 3>"$number" >/dev/null 2>&1 & started="$started $!"
  for _ in $(seq 50); do [ -s "$number" ] && break; sleep 0.2; done
  export DISPLAY=":$(cat "$number")"
fi

# The two server names that the time sync asks point at this machine, where the NTP stand-in answers
ntp_hosts() {
  grep -q "ntp.nict.jp" /etc/hosts || echo "127.0.0.1 ntp.nict.jp time.windows.com" >> /etc/hosts
}
ntp_stub() {
  ntp_hosts
  python3 stubs/ntp_server.py & started="$started $!"
  sleep 1
}

part=${1:-}
case "$part" in
  test)
    dotnet build tests -nologo -v q
    ntp_hosts
    dotnet test tests --no-build --filter "Category=NoNtpServer"   # the sync failures, with no server answering
    ntp_stub
    dotnet test tests --no-build --filter "Category!=NoNtpServer"
    exit ;;
  MultiClickApp) project=001_MultiClickApp/src/MultiClickApp.vbproj ;;
  MultiClickPad) project=002_MultiClickPad/src/MultiClickPad.csproj ;;
  AppClickCounter) project=003_AppClickCounter/src/AppClickCounter.vbproj ;;
  *) echo "usage: bash run.sh test | MultiClickApp mcb5 | MultiClickPad mcb5 | AppClickCounter" >&2; exit 2 ;;
esac
dotnet build "$project" -nologo -v q
[ "$part" != MultiClickApp ] || ntp_stub
mono "$(dirname "$project")/bin/Debug/net48/$part.exe" "${@:2}"
