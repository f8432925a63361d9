#!/usr/bin/env bash
# Stands in for Windows' case-insensitive file names in the suite's own folder: makes
# <home>/JalraTro (default $HOME) with its upper-case subfolders and a link under each other
# spelling that the code uses (TEMP, temp, Temp; RISORSE, risorse; ...). Run before a program
# starts; it changes nothing that is already there.
home="${1:-$HOME}"
j="$home/JalraTro"
mkdir -p "$j/TEMP" "$j/RISORSE/CFG" "$j/ARCHIVI" "$j/LAVORI" "$j/ZIPUNZIP" "$j/TempDocfa"
lega() { [ -e "$1/$3" ] || [ -L "$1/$3" ] || ln -s "$2" "$1/$3"; }
for n in temp Temp; do lega "$j" TEMP "$n"; done
for n in risorse Risorse; do lega "$j" RISORSE "$n"; done
for n in archivi Archivi; do lega "$j" ARCHIVI "$n"; done
for n in lavori Lavori; do lega "$j" LAVORI "$n"; done
for n in ZipUnzip zipunzip; do lega "$j" ZIPUNZIP "$n"; done
for n in Tempdocfa tempdocfa; do lega "$j" TempDocfa "$n"; done
lega "$j/RISORSE" CFG cfg
exit 0
