#!/usr/bin/env bash
# Starts the catalog control the way its host does: builds, starts the web services' stand-in on this
# machine, then the example host (under Xvfb where there is no display). Arguments go to the example:
#   bash 001_CQInformationServerCtrl/example/start.sh [Full|Detail|Order] [user] [password] [system id] [store]
set -euo pipefail
cd "$(dirname "$0")/../.."
PORT=${CATALOG_PORT:-8931}
dotnet build -v q -nologo stubs/CatalogService/CatalogService.vbproj >/dev/null
dotnet build -v q -nologo 001_CQInformationServerCtrl/example/Example.vbproj >/dev/null
mono stubs/CatalogService/bin/Debug/net48/CatalogService.exe "$PORT" &
SERVICE=$!
trap 'kill $SERVICE 2>/dev/null' EXIT
sleep 2
# The proxies keep their fixed service URLs; Mono's SOAP client sends them through this proxy setting.
export http_proxy=http://127.0.0.1:$PORT MONO_IOMAP=all
if [ -n "${DISPLAY:-}" ]; then RUN=(); else RUN=(xvfb-run -a); fi
"${RUN[@]}" mono 001_CQInformationServerCtrl/example/bin/Debug/net48/Example.exe "$@"
