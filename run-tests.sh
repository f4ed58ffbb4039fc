#!/usr/bin/env bash
# Installs what the build and the tests need, builds every part and runs all the tests under Xvfb.
set -euo pipefail
cd "$(dirname "$0")"
if ! command -v mono >/dev/null || ! command -v xvfb-run >/dev/null || ! command -v openbox >/dev/null; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq mono-complete xvfb openbox >/dev/null
fi
# Mono keeps the stored options under $HOME/.mono/registry: the tests get a home of their own.
export NUGET_PACKAGES=${NUGET_PACKAGES:-$HOME/.nuget/packages} DOTNET_CLI_HOME=${DOTNET_CLI_HOME:-$HOME}
HOME=$(mktemp -d) xvfb-run -a -s "-screen 0 1280x1024x24" \
  bash -c 'openbox >/dev/null 2>&1 & sleep 1; dotnet test tests/FrontViewer3.Tests'
