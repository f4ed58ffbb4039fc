#!/usr/bin/env bash
# Starts FrontViewer3 under Mono: bash FrontViewer3.sh [picture file ...]
# Mono names every other mono process after the mono binary, so the program runs under a copy of
# that binary named FrontViewer3; then a second start finds the running copy
# (MultiplexConnecter.IfRunProcessInit) and hands its files over, as on Windows.
set -e
src=$(cd "$(dirname "$0")" && pwd)/src/net.talnotra.FrontViewer3
out=$src/bin/Debug/net48
[ -f "$out/FrontViewer3.exe" ] || dotnet build "$src" >&2
[ -x "$out/FrontViewer3" ] || cp "$(readlink -f "$(command -v mono)")" "$out/FrontViewer3"
exec "$out/FrontViewer3" "$out/FrontViewer3.exe" "$@"
