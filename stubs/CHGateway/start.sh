#!/usr/bin/env bash
# Start of the Companies House and HMRC gateway stand-in (stubs/CHGateway, see Gateway.vb). It keeps its data file in
# CH_GATEWAY_DATA (default ~/CHGatewayData; companies.xml is copied there at its first start, and the forms it accepts
# change that copy) and listens on 127.0.0.1:CH_GATEWAY_PORT (default 8790) for the credentials it is given:
#   CH_PRESENTER_ID, CH_PRESENTER_AUTH   the Companies House presenter (default 00000000001 / ABC123)
#   HMRC_AGENT_USER, HMRC_AGENT_PASSWORD the Government Gateway user of the 64-8 (default AGENT0001 / secret1)
#   CH_API_KEY                           the REST API key (default example-api-key)
# The programs reach it through CH_GATEWAY_URL=http://127.0.0.1:<port> given to 008_CompanySecretaryAPP/start.sh.
# Build it first: dotnet build stubs/CHGateway/CHGateway.vbproj (the solution builds it too).
set -euo pipefail
HERE="$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)"
DATA="${CH_GATEWAY_DATA:-$HOME/CHGatewayData}"
mkdir -p "$DATA"
if [ ! -f "$DATA/companies.xml" ]; then cp "$HERE/companies.xml" "$DATA/companies.xml"; fi
exec mono "$HERE/bin/${CONFIGURATION:-Debug}/net48/CHGateway.exe" --port "${CH_GATEWAY_PORT:-8790}" --data "$DATA/companies.xml" \
    --presenter "${CH_PRESENTER_ID:-00000000001}" "${CH_PRESENTER_AUTH:-ABC123}" \
    --hmrc "${HMRC_AGENT_USER:-AGENT0001}" "${HMRC_AGENT_PASSWORD:-secret1}" --api-key "${CH_API_KEY:-example-api-key}"
