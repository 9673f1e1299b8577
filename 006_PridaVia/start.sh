#!/bin/bash
# Start of 006 PridaVia, Lanviria Communications (the auto-enrolment letters of a payroll company).
# It does the installer's part and what the payroll program does before it starts this program:
#  - the payroll data folder (LANVIRIA_PAYROLL_DATA, default ~/LanviriaPayroll) with the master
#    Templates folder, the company folder with its Templates folder, and Company.ini;
#  - %WINDIR%\LANVIRIA PAYROLL.INI [Controls] DataPath (Mono's Windows folder is "", so the program
#    reads \LANVIRIA PAYROLL.INI: the root folder under MONO_IOMAP=all);
#  - the company database <company>\Payroll.mdb (an SQLite file) made from schema/payroll.sql with
#    the company's sys_Company row, when it is not there yet;
#  - the links the program reads, HKCU\Software\VB and VBA Program Settings\KComms\Links (Mono keeps
#    them under ~/.mono/registry): Program=Payroll and DataPath, with Stage, Refno and Table from
#    LINK_STAGE (default -1: no stage), LINK_REFNO (default 0) and LINK_TABLE (default False);
# then starts the program under Xvfb. Build it first: dotnet build 006_PridaVia/src/PridaVia.vbproj
set -e
here="$(cd "$(dirname "$0")" && pwd)"
data="${LANVIRIA_PAYROLL_DATA:-$HOME/LanviriaPayroll}"
company="${LANVIRIA_PAYROLL_COMPANY:-Company1}"
exe="$here/src/bin/${CONFIGURATION:-Debug}/net48/PridaVia.exe"
winpath() { echo "$1" | tr '/' '\\'; }

mkdir -p "$data/Templates" "$data/$company/Templates" "$data/$company/DOCUMENTS"
db="$data/$company/Payroll.mdb"
if [ ! -f "$db" ]; then
    sqlite3 "$db" < "$here/schema/payroll.sql"
    sqlite3 "$db" "INSERT INTO SYS_COMPANY (Company_Name) VALUES ('$company');"
fi
printf '[Controls]\r\nDataPath=%s\r\n' "$(winpath "$data")" > "/LANVIRIA PAYROLL.INI"
[ -f "$data/Company.ini" ] || printf '[Companies]\r\nNoCompanies=1\r\nCompany1=%s\r\n' "$company" > "$data/Company.ini"

links="$HOME/.mono/registry/CurrentUser/software/vb and vba program settings/kcomms/links"
mkdir -p "$links"
cat > "$links/values.xml" <<XML
<values>
<value name="Program" type="string">Payroll</value>
<value name="DataPath" type="string">$(winpath "$db")</value>
<value name="Stage" type="string">${LINK_STAGE:--1}</value>
<value name="Refno" type="string">${LINK_REFNO:-0}</value>
<value name="Table" type="string">${LINK_TABLE:-False}</value>
</values>
XML

MONO_IOMAP=all exec xvfb-run -a mono "$exe" "$@"
