#!/usr/bin/env bash
# Arranca el programa: compila, prepara la carpeta de trabajo /c (la unidad que el programa toma de
# los dos primeros caracteres de CurDir()), levanta el sustituto de SQL Server sobre /c/AlturaBD/Cba (la primera vez la llena con
# los scripts de db/) y abre el menú principal bajo Xvfb (o en el DISPLAY dado con XVFB=no).
set -euo pipefail
repo=$(cd "$(dirname "$0")" && pwd)
cd "$repo"
dotnet build stubs/SqlServer/SqlServer.vbproj -nologo -v q
dotnet build src/AlviRel.vbproj -nologo -v q
datos=/c/AlturaBD/Cba
logos="/c/ProgramFiles/Sistemas ALTURA/Conciliación Bancaria/Logos"
mkdir -p "$datos" /c/TrfBan /c/AlturaDocs/Imag "$logos"
# Imágenes en blanco en lugar de los logotipos: el de la empresa y los de los bancos de la muestra.
python3 - "$logos" "$repo/db/Cba.sql" <<'PY'
import re, struct, sys, zlib, os
def png(path, w=96, h=32):
    fila = b"\0" + b"\xff" * (w * 3)
    def trozo(t, d): return struct.pack(">I", len(d)) + t + d + struct.pack(">I", zlib.crc32(t + d))
    datos = b"\x89PNG\r\n\x1a\n" + trozo(b"IHDR", struct.pack(">IIBBBBB", w, h, 8, 2, 0, 0, 0)) \
        + trozo(b"IDAT", zlib.compress(fila * h)) + trozo(b"IEND", b"")
    if not os.path.exists(path): open(path, "wb").write(datos)
for n in ("Sierra1.png", "Sierra1x.png", "Sierra4.jpg", "Sierra6.jpg"): png("/c/AlturaDocs/Imag/" + n)
for n in set(re.findall(r"'([^'\\/]+\.jpg)'", open(sys.argv[2], encoding="utf-8").read(), re.I)): png(os.path.join(sys.argv[1], n))
PY
# Image.FromFile recibe la ruta con diagonales invertidas tal cual (MONO_IOMAP no la traduce): un
# enlace con ese nombre lleva a cada logotipo.
for f in "$logos"/*.jpg; do
  ln -sfn "$f" "/c/ProgramFiles\\Sistemas ALTURA\\Conciliación Bancaria\\Logos\\$(basename "$f")"
done
scripts=()
if [ ! -e "$datos/BDCba_000999_2008_Data.MDF" ]; then
  for s in Cba Cnt Ope SEG; do scripts+=(--script "$repo/db/$s.sql"); done
fi
export MONO_IOMAP=all LANG=es_MX.UTF-8 programfiles=/c/ProgramFiles
mono stubs/SqlServer/bin/Debug/net48/SqlServer.exe --data "$datos" --port 14330 "${scripts[@]}" &
servidor=$!
trap 'kill $servidor 2>/dev/null' EXIT
until (exec 3<>/dev/tcp/127.0.0.1/14330) 2>/dev/null; do
  kill -0 $servidor 2>/dev/null || { echo "El sustituto de SQL Server no arrancó" >&2; exit 1; }
  sleep 0.2
done
cd /c
if [ "${XVFB:-si}" = no ]; then mono "$repo/src/bin/Debug/net48/AlviRel.exe"; else xvfb-run -a mono "$repo/src/bin/Debug/net48/AlviRel.exe"; fi
