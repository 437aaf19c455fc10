#!/usr/bin/env bash
# Makes an example installation under ${1:-/tmp/emreport-update-example} and starts the updater on
# it: the registry values Path and Version that frmMain reads (Mono's emulated registry), the
# install folder with TEMPLATE/, the ini files and the program files, and the updater's working
# folder with File/ holding the new files. Press 実行 to update, 閉じる to close.
set -euo pipefail
here="$(cd "$(dirname "$0")/.." && pwd)"
ex="${1:-/tmp/emreport-update-example}"
rm -rf "$ex"
mkdir -p "$ex/registry/LocalMachine/software/valteno/emreport neo" "$ex/inst/TEMPLATE" "$ex/updater/File"
cat > "$ex/registry/LocalMachine/software/valteno/emreport neo/values.xml" <<XML
<values>
<value name="Path" type="string">$ex/inst/</value>
<value name="Version" type="string">1.03.02</value>
</values>
XML
cp "$here"/001_EMReportTool/src/{pagelayout.ini,PointEntry.ini,FileEntry.ini,Calculate.ini} "$ex/inst/"
printf '[COMMON]\r\ndayendswitch=0\r\n[Install]\r\n' > "$ex/inst/Logger.ini"
echo old > "$ex/inst/FT.ini"
echo template > "$ex/inst/TEMPLATE/Day_Template.xls"
for f in EMREPORT_Auto.exe EMREPORT_Tool.exe EMReport.exe EMREPORT_Edit.exe EMReport_Task.exe; do echo old > "$ex/inst/$f"; done
for f in EMReport_Auto.exe EMReport.exe EMReport_Tool.exe EMReport_Task.exe EMReport_Edit.exe \
         "EMREPORT NEO_Ver1.03.05 操作説明書.pdf" hasp_net_windows.dll hasp_windows_70513.dll haspdnert.dll haspdnert_x64.dll office.dll; do
    echo new > "$ex/updater/File/$f"
done
cd "$ex/updater"
MONO_REGISTRY_PATH="$ex/registry" MONO_IOMAP=all exec mono "$here/bin/002_UpdateProgram/UpdateProgram.exe"
