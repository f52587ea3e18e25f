#!/usr/bin/env bash
# Stand-in for the update server: lays out update_aplikasi/office/ under ROOT as the updaters
# download it, and serves ROOT on 127.0.0.1:PORT with python3's http.server.
# BUILD_DIR is this program's build (UpdateAplikasi.exe, ICSharpCode.SharpZipLib.dll);
# OFFICE_EXE is the Office stand-in (stubs/Office). The other payload files are placeholders.
# Usage: bash stubs/update_server.sh PORT BUILD_DIR OFFICE_EXE ROOT
set -eu
port=$1
build=$(realpath "$2")
office=$(realpath "$3")
root=$(realpath -m "$4")
out=$root/update_aplikasi/office
work=$(mktemp -d)
mkdir -p "$out" "$work/x64" "$work/x86"
cd "$work"
cp "$office" Office.exe
for f in BarRetops.btw Pricecard.btw DocumentFormat.OpenXml.dll ClosedXML.dll PdfiumViewer.dll x64/pdfium.dll x86/pdfium.dll; do
  echo "placeholder $f" > "$f"
done
for f in Office.exe BarRetops.btw Pricecard.btw DocumentFormat.OpenXml.dll ClosedXML.dll PdfiumViewer.dll x64 x86; do
  python3 -m zipfile -c "$out/${f%.*}.zip" "$f"
done
cd / && rm -rf "$work"
cp "$build/ICSharpCode.SharpZipLib.dll" "$out/ICSharp.zip"
cp "$build/UpdateAplikasi.exe" "$out/Update_Office.exe"
exec python3 -m http.server --bind 127.0.0.1 --directory "$root" "$port"
