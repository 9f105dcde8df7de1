#!/usr/bin/env bash
# Starts the example on the local database with the schema and the sample data loaded:
#   example/start.sh <control> [user]
# It makes short WAV files for the sample dictations in the audio source folder (dict5.wav is
# left out, to show a missing file) and runs under Xvfb when there is no display.
set -euo pipefail
ROOT="$(cd "$(dirname "${BASH_SOURCE[0]}")/.." && pwd)"
cd "$ROOT"
export ZALRAVIO_INI="${ZALRAVIO_INI:-$ROOT/example/zalravio.ini}" MONO_IOMAP=all
bash setup.sh
bash db/pg.sh start sample

# wav FILE SECONDS: 8 kHz, 8-bit mono silence.
wav() {
    local n=$(( $2 * 8000 ))
    le32() { printf "\\x$(printf %02x $(($1 & 255)))\\x$(printf %02x $(($1 >> 8 & 255)))\\x$(printf %02x $(($1 >> 16 & 255)))\\x$(printf %02x $(($1 >> 24 & 255)))"; }
    { printf 'RIFF'; le32 $((36 + n)); printf 'WAVEfmt '; le32 16; printf '\x01\x00\x01\x00'; le32 8000; le32 8000
      printf '\x01\x00\x08\x00data'; le32 $n; head -c $n /dev/zero | tr '\0' '\200'; } > "$1"
}
mkdir -p /tmp/zalravio/source /tmp/zalravio/audio
for i in 1 2 3 4; do wav /tmp/zalravio/source/dict$i.wav $((10 + i * 5)); done

dotnet build -v q -nologo example/example.vbproj -o /tmp/zalravio/bin > /tmp/zalravio/build.log || { cat /tmp/zalravio/build.log; exit 1; }
if [ -n "${DISPLAY:-}" ]; then
    mono /tmp/zalravio/bin/example.exe "$@"
else
    xvfb-run -a -s "-screen 0 1280x1024x24" mono /tmp/zalravio/bin/example.exe "$@"
fi
