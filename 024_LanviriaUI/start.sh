#!/usr/bin/env bash
# Start of 024 LanviriaUI, the Xero export. It does the installers' part and starts the program under Mono/Xvfb:
#  - the practice's data folder with ClientDB09A.mdb, through 008's start (--install-only; LANVIRIA_DATA);
#  - the Accounts Production data folder (LANVIRIA_AP_DATA, default ~/LanviriaAP) with KeyAccounts.mdb made from
#    026's schema where it is missing, and HKCU\Software\VB and VBA Program Settings\AP 2010\Controls\DataPath;
#  - XERO_API_URL, if given: the value XeroApiBaseUrl beside it, the Xero API's address (e.g. a server on this
#    machine); without it the program calls Xero's;
#  - %LocalAppData%\WelneTo, where the CSV goes (LocalAppData defaults to ~/.local/share).
# Usage: 024_LanviriaUI/start.sh [startDate endDate refNo group user clientGuid journal client]
# Build it first: dotnet build 024_LanviriaUI/src/LanviriaUI.csproj
set -euo pipefail
HERE="$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)"
EXE="$HERE/src/bin/${CONFIGURATION:-Debug}/net48/LanviriaUI.exe"

"$HERE/../008_CompanySecretaryAPP/start.sh" --install-only

AP="${LANVIRIA_AP_DATA:-$HOME/LanviriaAP}"
mkdir -p "$AP"
AP="$(cd "$AP" && pwd)"
if [ ! -f "$AP/KeyAccounts.mdb" ]; then
    sqlite3 -bail "$AP/KeyAccounts.mdb" < "$HERE/../026_XeroApiExampleTokenStores/schema/KeyAccounts.sql"
fi
{
    printf '%s\t%s\n' DataPath "$AP/"
    if [ -n "${XERO_API_URL:-}" ]; then printf '%s\t%s\n' XeroApiBaseUrl "$XERO_API_URL"; fi
} | csharp -e 'string l; var k = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(@"Software\VB and VBA Program Settings\AP 2010\Controls"); while ((l = Console.ReadLine()) != null) { var p = l.Split(new[] { "\t" }, 2, StringSplitOptions.None); k.SetValue(p[0], p[1]); } k.Close();'

export LocalAppData="${LocalAppData:-$HOME/.local/share}"
mkdir -p "$LocalAppData/WelneTo"
LANG=en_GB.UTF-8 MONO_IOMAP=all exec xvfb-run -a mono "$EXE" "$@"
