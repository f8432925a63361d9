#!/usr/bin/env bash
# Stands in for Windows' case-insensitive file names: makes <home>/JalraTro (default $HOME)
# with its upper-case subfolders and a link under each other spelling that the code uses
# (TEMP, temp, Temp; RISORSE, risorse; ...), and in the working folder the drive folders of
# the outside programs (c:\pregeo, c:\fiducial, ...; under mono "c:" is a folder of the
# working folder) in the same way. Run it in the folder the program starts from; it changes
# nothing that is already there. It also links the stand-ins of Windows' system programs
# into the system folder.
home="${1:-$HOME}"
j="$home/JalraTro"
lega() { [ -e "$1/$3" ] || [ -L "$1/$3" ] || ln -s "$2" "$1/$3"; }
mkdir -p "$j/TEMP" "$j/RISORSE/CFG" "$j/ARCHIVI" "$j/LAVORI" "$j/ZIPUNZIP" "$j/TempDocfa"
for n in temp Temp; do lega "$j" TEMP "$n"; done
for n in risorse Risorse; do lega "$j" RISORSE "$n"; done
for n in archivi Archivi; do lega "$j" ARCHIVI "$n"; done
for n in lavori Lavori; do lega "$j" LAVORI "$n"; done
for n in ZipUnzip zipunzip; do lega "$j" ZIPUNZIP "$n"; done
for n in Tempdocfa tempdocfa; do lega "$j" TempDocfa "$n"; done
lega "$j/RISORSE" CFG cfg
# Archives of 014 NorleTec (and 002's visure) that the code spells in several cases.
mkdir -p "$j/ARCHIVI/PARTICELLE" "$j/ARCHIVI/VISURE" "$j/ARCHIVI/XML" "$j/ARCHIVI/DXF" "$j/ARCHIVI/LibrettiPDF"
for n in Particelle particelle; do lega "$j/ARCHIVI" PARTICELLE "$n"; done
lega "$j/ARCHIVI" VISURE Visure; lega "$j/ARCHIVI" XML xml; lega "$j/ARCHIVI" DXF dxf; lega "$j/ARCHIVI" LibrettiPDF librettipdf
mkdir -p "$j/ARCHIVI/DITTE"; lega "$j/ARCHIVI" DITTE ditte
lega "$home" JalraTro JALRATRO
mkdir -p c:/pregeo/ESTRATTI c:/pregeo/ARCH c:/pregeo/DATI c:/pregeo/EXE c:/pregeo/TMP c:/pregeo/TEMP c:/FIDUCIAL/DATI c:/FIDUCIAL/MONOGRAFIE c:/FIDUCIAL/MODULISTICA c:/docs c:/P7M
lega . c: C:
lega c: pregeo PREGEO
lega c: FIDUCIAL fiducial
for n in ESTRATTI ARCH DATI EXE TMP TEMP; do lega c:/pregeo "$n" "${n,,}"; done
for n in DATI MONOGRAFIE MODULISTICA; do lega c:/FIDUCIAL "$n" "${n,,}"; done
lega c:/FIDUCIAL MODULISTICA Modulistica
for n in P7m p7m; do lega c: P7M "$n"; done
# DP2000's folder of Documents, spelled dp2000\temp where the copy is written and DP2000\TEMP\COPIAINFILE.TXT where it is read.
mkdir -p "$home/DP2000/TEMP"; lega "$home" DP2000 dp2000; lega "$home/DP2000" TEMP temp; lega "$home/DP2000/TEMP" COPIAINFILE.TXT CopiaInFile.TXT
# Windows' system folder, where some jobs look for NOTEPAD.EXE and mspaint.exe, is "" under mono: "/".
stubs=$(cd "$(dirname "$0")" && pwd)
for n in NOTEPAD.EXE mspaint.exe; do ln -sfn "$stubs/path/$n" "/$n"; done
# Program Files (x86) is "" under mono too: DP2000 is looked for in /dp2020 (004) and /DP2020 (009, 020).
mkdir -p /dp2020 && ln -sfn "$stubs/../bin/DP2000.exe" /dp2020/DP2000.exe && lega / dp2020 DP2020
exit 0
