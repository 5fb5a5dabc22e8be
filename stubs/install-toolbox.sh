#!/usr/bin/env bash
# Stand-in install of the carbon model for a run of TIPSY-CBM: puts the toolbox stand-in into a
# folder (default ~/CBM) with Admin/DBs holding the model's two databases and an empty Projects/,
# and registers it as the program that opens CBM project files.
#   stubs/install-toolbox.sh [folder]            install
#   stubs/install-toolbox.sh --remove [folder]   remove the registry value again (the folder stays)
set -euo pipefail
cd "$(dirname "$0")/.."
if [ "${1:-}" = "--remove" ]; then
  mono "$(realpath -m "${2:-$HOME/CBM}")/toolbox.exe" --unregister
  exit
fi
folder=$(realpath -m "${1:-$HOME/CBM}")
dotnet build src -v q -nologo
dotnet build stubs/toolbox -v q -nologo -o "$folder"
mkdir -p "$folder/Admin/DBs" "$folder/Projects"
cp src/bin/Debug/net48/*.mdb "$folder/Admin/DBs/"
mono "$folder/toolbox.exe" --register
echo "CBM stand-in installed in $folder"
