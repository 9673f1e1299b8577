#!/usr/bin/env bash
# Start script: does the installer's part on this machine (data folders, databases from 015_DACDAL/schema, registry values) and then starts the program under Mono.
#
# Usage: 008_CompanySecretaryAPP/start.sh [--install-only] [path/to/Program.exe] [program arguments...]
#   LANVIRIA_DATA  data folder (DataPath), default $HOME/LanviriaData
#   LANVIRIA_EXE   program to start when no path is given, default 008's CompanySecretaryAPP.exe
#   --install-only does everything but start the program (for other programs' owners and tests).
set -euo pipefail

HERE="$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)"
SCHEMA="$HERE/../015_DACDAL/schema"

INSTALL_ONLY=0
if [ "${1:-}" = "--install-only" ]; then INSTALL_ONLY=1; shift; fi
EXE="${LANVIRIA_EXE:-$HERE/src/bin/Debug/net48/CompanySecretaryAPP.exe}"
if [ $# -gt 0 ] && [[ "$1" == *.exe ]]; then EXE="$1"; shift; fi

DATA="${LANVIRIA_DATA:-$HOME/LanviriaData}"
mkdir -p "$DATA"
DATA="$(cd "$DATA" && pwd)"
EXEDIR="$(cd "$(dirname "$EXE")" 2>/dev/null && pwd || dirname "$EXE")"

# Data folders, in the case the code names them.
for d in LOCKS XML PDF XSL CHFiler ORGFILES DataMineOutputLayouts \
         minutesDocuments minutesTemplates ShareCertificateTemplates ShareCertificateDocuments; do
    mkdir -p "$DATA/$d"
done

# The register's minutes and share certificate templates, which the program copies from the Tax product's DOCS folder
# where that is installed (ClsUpgradefix.Copy_Initial_Template_Doc_Mark2): plain documents with the merge fields the
# minutes and certificates fill, kept where there.
for d in minutesTemplates ShareCertificateTemplates; do
    cp -n "$HERE/Templates/$d"/*.docx "$DATA/$d/"
done

# Blank placeholders of the report files the program loads (the reports can't be had), where it looks for
# them: the report path and the "Reports 2015" folder beside the program. Files already there are kept.
for d in "$EXEDIR/Reports" "$EXEDIR/Reports 2015"; do
    mkdir -p "$d"
    cp -n "$HERE"/Reports/*.rpt "$d/"
done

# A database file is made from its schema only where it is missing.
make_db() {  # schema file, database file
    if [ ! -f "$2" ]; then
        rm -f "$2.tmp"
        sqlite3 -bail "$2.tmp" < "$1"
        mv "$2.tmp" "$2"
        echo "made $2"
    fi
}
make_db "$SCHEMA/ClientDB09A.sql" "$DATA/ClientDB09A.mdb"
make_db "$SCHEMA/LOGS.sql" "$DATA/LOGS.mdb"
make_db "$SCHEMA/CHHistory.sql" "$DATA/CHFiler/CHHistory.mdb"
make_db "$SCHEMA/CHHistory.sql" "$DATA/ORGFILES/Chhistory.mdb"

# Registry values the code reads (HKCU\Software\VB and VBA Program Settings\<app>\<section>), written
# through Mono's own registry (~/.mono/registry). Mono matches value names by case, so each name is
# written in every case the code reads it in. The folders Options can change (a line ending in ?) are written only
# where they are missing, as the installer leaves them.
VB='Software\VB and VBA Program Settings'
{
    for n in DataPath Datapath datapath dataPath; do
        printf '%s\t%s\t%s\n' "$VB\\CM+\\Controls" "$n" "$DATA/"
    done
    printf '%s\t%s\t%s\n' "$VB\\CM+\\Controls" exePath "$EXEDIR/"
    printf '%s\t%s\t%s\n' "$VB\\CM+\\Controls" InstallPath "$EXEDIR/"
    printf '%s\t%s\t%s\n' "$VB\\CM+\\Paths" ReportPath "$EXEDIR/Reports/"
    for n in DBPATH DBPath dbpath; do
        printf '%s\t%s\t%s\n' "$VB\\CH FILER\\Paths" "$n" "$DATA/CHFiler"
    done
    printf '%s\t%s\t%s\t?\n' "$VB\\COSEC\\Controls" XML "$DATA/XML/"
    printf '%s\t%s\t%s\t?\n' "$VB\\COSEC\\Controls" PDF "$DATA/PDF/"
    printf '%s\t%s\t%s\t?\n' "$VB\\COSEC\\Controls" XSL "$DATA/XSL/"
    printf '%s\t%s\t%s\n' "$VB\\COSEC\\Controls" exepath "$EXEDIR/"
    printf '%s\t%s\t%s\t?\n' "$VB\\CoSec\\Paths" minutesDocuments "$DATA/minutesDocuments"
    printf '%s\t%s\t%s\t?\n' "$VB\\CoSec\\Paths" minutesTemplates "$DATA/minutesTemplates"
    printf '%s\t%s\t%s\t?\n' "$VB\\CoSec\\Paths" shareCertTemplates "$DATA/ShareCertificateTemplates"
    printf '%s\t%s\t%s\t?\n' "$VB\\CoSec\\Paths" shareCertDocuments "$DATA/ShareCertificateDocuments"
} | csharp -e 'string l; while ((l = Console.ReadLine()) != null) { var p = l.Split(new[] { "\t" }, 4, StringSplitOptions.None); var k = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(p[0]); if (p.Length < 4 || k.GetValue(p[1]) == null) k.SetValue(p[1], p[2]); k.Close(); }'

# The other products' databases that the program opens (Accounts Production, Tax, Corporation Tax), each in its own
# folder with the registry value that points at it, as their installers leave them; each made from its schema where
# it is missing. LANVIRIA_AP_DATA, LANVIRIA_TAX_DATA, LANVIRIA_CT_DATA: their folders (default ~/LanviriaAP ...).
AP="${LANVIRIA_AP_DATA:-$HOME/LanviriaAP}"; TAX="${LANVIRIA_TAX_DATA:-$HOME/LanviriaTax}"; CT="${LANVIRIA_CT_DATA:-$HOME/LanviriaCT}"
mkdir -p "$AP" "$TAX" "$CT"
AP="$(cd "$AP" && pwd)"; TAX="$(cd "$TAX" && pwd)"; CT="$(cd "$CT" && pwd)"
make_db "$HERE/../026_XeroApiExampleTokenStores/schema/KeyAccounts.sql" "$AP/KeyAccounts.mdb"
# 001 looks for it as keyaccounts.mdb, 026 as KeyAccounts.mdb: one file under both names (Windows ignores the case).
[ -e "$AP/keyaccounts.mdb" ] || ln -s KeyAccounts.mdb "$AP/keyaccounts.mdb"
# The Tax product's organisation folder (Tax 2019\Paths\OrgFile) with the default mappings that File > Support Tools
# reads to import clients from a Lanviria or Cloud Tax CSV file; files already there are kept.
mkdir -p "$TAX/ORGFILES"
cp -n "$HERE"/ImportMappings/*.txt "$TAX/ORGFILES/"
make_db "$SCHEMA/pstax2019.sql" "$TAX/pstax2019.mdb"
make_db "$SCHEMA/pscorporation.sql" "$CT/pscorporation.mdb"
make_db "$SCHEMA/pscorporationV3.sql" "$CT/pscorporationV3.mdb"
{
    printf '%s\t%s\t%s\n' "$VB\\AP 2010\\Controls" DataPath "$AP/"
    printf '%s\t%s\t%s\n' "$VB\\Tax 2019\\Paths" taxData "$TAX/"
    printf '%s\t%s\t%s\n' "$VB\\Tax 2019\\Paths" OrgFile "$TAX/ORGFILES/"
    printf '%s\t%s\t%s\n' "$VB\\CT\\Paths" taxData "$CT/"
} | csharp -e 'string l; while ((l = Console.ReadLine()) != null) { var p = l.Split(new[] { "\t" }, 3, StringSplitOptions.None); var k = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(p[0]); k.SetValue(p[1], p[2]); k.Close(); }'

# Companies House filing: the Run key that FrmPoller and the filing checker write to (Windows has it), the checker's
# folder (CH FIler\Paths\exepath, which FrmPoller starts it from), the history database also under the spelling the
# checker opens (chhistory.mdb, a link to the same file), and, given CH_GATEWAY_URL (e.g. http://127.0.0.1:8790, the
# stand-in stubs/CHGateway), the gateways' addresses: Companies House's XML gateway, live and test, HMRC's Transaction
# Engine, live and test, and the REST API, whose replies 007 keeps in JSON. Without CH_GATEWAY_URL the programs call
# the real ones.
[ -e "$DATA/CHFiler/chhistory.mdb" ] || ln -s CHHistory.mdb "$DATA/CHFiler/chhistory.mdb"
mkdir -p "$DATA/JSON"
{
    printf '%s\t%s\t%s\n' "$VB\\CM+\\Paths" JSON "$DATA/JSON/"
    printf '%s\t%s\t%s\n' "$VB\\CH FIler\\Paths" exepath "$(cd "$HERE/../009_MimeVan/src/bin/${CONFIGURATION:-Debug}/net48" 2>/dev/null && pwd)/"
    if [ -n "${CH_GATEWAY_URL:-}" ]; then
        printf '%s\t%s\t%s\n' "$VB\\CM+\\Controls" CHGatewayUrl "$CH_GATEWAY_URL/v1-0/xmlgw/Gateway"
        printf '%s\t%s\t%s\n' "$VB\\CM+\\Controls" CHTestGatewayUrl "$CH_GATEWAY_URL/v1-0/xmlgw/Gateway"
        printf '%s\t%s\t%s\n' "$VB\\CM+\\Controls" HMRCGatewayUrl "$CH_GATEWAY_URL/submission"
        printf '%s\t%s\t%s\n' "$VB\\CM+\\Controls" HMRCTestGatewayUrl "$CH_GATEWAY_URL/submission"
        printf '%s\t%s\t%s\n' "$VB\\CM+\\Controls" CHApiUrl "$CH_GATEWAY_URL"
    fi
} | csharp -e 'Microsoft.Win32.Registry.CurrentUser.CreateSubKey(@"Software\Microsoft\Windows\CurrentVersion\Run").Close(); string l; while ((l = Console.ReadLine()) != null) { var p = l.Split(new[] { "\t" }, 3, StringSplitOptions.None); var k = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(p[0]); k.SetValue(p[1], p[2]); k.Close(); }'

# The P11D and Trusts products' databases, psp11d2019.mdb under P11D 2019\Paths\taxData (LANVIRIA_P11D_DATA, default
# ~/LanviriaP11D) and PSTrusts2019.mdb under Trusts 2019\Paths\taxData (LANVIRIA_TRUSTS_DATA, default ~/LanviriaTrusts),
# each made from its schema where it is missing: a P11D or SA900 job's licence check counts the returns there.
P11D="${LANVIRIA_P11D_DATA:-$HOME/LanviriaP11D}"; TRUSTS="${LANVIRIA_TRUSTS_DATA:-$HOME/LanviriaTrusts}"
mkdir -p "$P11D" "$TRUSTS"
P11D="$(cd "$P11D" && pwd)"; TRUSTS="$(cd "$TRUSTS" && pwd)"
make_db "$SCHEMA/psp11d2019.sql" "$P11D/psp11d2019.mdb"
make_db "$SCHEMA/PSTrusts2019.sql" "$TRUSTS/PSTrusts2019.mdb"
csharp -e "foreach (var p in new[] { new[] { @\"$VB\\P11D 2019\\Paths\", \"$P11D/\" }, new[] { @\"$VB\\Trusts 2019\\Paths\", \"$TRUSTS/\" } }) { var k = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(p[0]); k.SetValue(\"taxData\", p[1]); k.Close(); }"

# The payroll product's part, as 006's start does it: its data folder (LANVIRIA_PAYROLL_DATA, default ~/LanviriaPayroll)
# with Company.ini, the list of its companies that a Payroll job adds the client to (none where it is missing), and
# %WINDIR%\LANVIRIA PAYROLL.INI naming the folder (Mono's Windows folder is "", so the file is in the root folder).
PAYROLL="${LANVIRIA_PAYROLL_DATA:-$HOME/LanviriaPayroll}"
mkdir -p "$PAYROLL"; PAYROLL="$(cd "$PAYROLL" && pwd)"
[ -f "$PAYROLL/Company.ini" ] || printf '[Companies]\r\nNoCompanies=0\r\n' > "$PAYROLL/Company.ini"
printf '[Controls]\r\nDataPath=%s\r\n' "$(echo "$PAYROLL" | tr '/' '\\')" > "/LANVIRIA PAYROLL.INI"

# 003 QuasaZa, the document-portal helper, beside the main program, where 001's clsSystemManager starts it (the main
# program's own files are kept). OPENSPACE_SERVICE_URL, if given, is the portal web service's address (e.g. the one
# stubs/OpenspacePortal/start.sh writes; that script trusts its certificate), written as CM+\Controls\OpenSpaceServiceURL.
QUASAZA="$HERE/../003_QuasaZa/src/bin/Debug/net48"
if [ -f "$QUASAZA/QuasaZa.exe" ] && [ ! "$QUASAZA" -ef "$EXEDIR" ]; then
    cp -n "$QUASAZA"/*.dll "$EXEDIR/"
    cp "$QUASAZA"/QuasaZa.exe "$QUASAZA"/QuasaZa.exe.config "$EXEDIR/"
fi
if [ -n "${OPENSPACE_SERVICE_URL:-}" ]; then
    csharp -e "var k = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(@\"$VB\\CM+\\Controls\"); k.SetValue(\"OpenSpaceServiceURL\", \"$OPENSPACE_SERVICE_URL\"); k.Close();"
fi

echo "data folder $DATA; program folder $EXEDIR"
if [ "$INSTALL_ONLY" = 1 ]; then exit 0; fi

# The program reads and writes dates as UK text (dd/MM/yyyy, e.g. Convert.ToDateTime("31/12/" & year)). LOCALAPPDATA,
# which Windows sets, is where a secured document is opened (KTTmp).
export LOCALAPPDATA="${LOCALAPPDATA:-$HOME/.local/share}"
# TEMP, which Windows sets too (%LOCALAPPDATA%\Temp), holds the OpenSpace batch file and QuasaZa's return file; without it
# they go to the data folder, where Mono's MONO_IOMAP may write a new file into a folder differing only in case (such as
# the one the program's upper-cased data path makes) and the program then finds no batch file to send.
export TEMP="${TEMP:-$LOCALAPPDATA/Temp}"; mkdir -p "$TEMP"
LANG=en_GB.UTF-8 MONO_IOMAP=all exec xvfb-run -a mono "$EXE" "$@"
