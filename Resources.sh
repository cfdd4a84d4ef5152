#!/bin/bash
# Blank placeholder resources. No .resx was shipped: for every compiled file that calls
# resources.GetObject("name") (ComponentResourceManager(GetType(X)) -> <RootNamespace>.X.resources)
# or ResourceManager.GetObject("name") (My.Resources: the base name its ResourceManager gives),
# this writes a .resx with one blank entry per name asked - a 16x16 transparent image, a blank
# icon, or an image list of 12 blank images (16x16 where the list's name says 16, else 32x32) -
# and builds the .resources with Mono's resgen. Called by Resources.targets before the compile.
# Usage: Resources.sh <RootNamespace> <output folder> <source file>...
set -e
ns=${1:?}; out=${2:?}; shift 2
rm -rf "$out"; mkdir -p "$out"

# The blank data, base64 as .resx takes it: a PNG, an ICO, and two ImageListStreamers serialized the
# way .resx stores objects (binary formatter; written once with Mono from lists of blank images).
png=iVBORw0KGgoAAAANSUhEUgAAABAAAAAQCAYAAAAf8/9hAAAAEklEQVR42mNgGAWjYBSMAggAAAQQAAGvRYgsAAAAAElFTkSuQmCC
ico=AAABAAEAEBACAAEAAQCwAAAAFgAAACgAAAAQAAAAIAAAAAEAAQAAAAAAAAAAAAAAAAAAAAAAAgAAAAAAAAAAAAAA////AAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAD//wAA//8AAP//AAD//wAA//8AAP//AAD//wAA//8AAP//AAD//wAA//8AAP//AAD//wAA//8AAP//AAD//wAA
list16=AAEAAAD/////AQAAAAAAAAAMAgAAAFdTeXN0ZW0uV2luZG93cy5Gb3JtcywgVmVyc2lvbj00LjAuMC4wLCBDdWx0dXJlPW5ldXRyYWwsIFB1YmxpY0tleVRva2VuPWI3N2E1YzU2MTkzNGUwODkFAQAAACZTeXN0ZW0uV2luZG93cy5Gb3Jtcy5JbWFnZUxpc3RTdHJlYW1lcgEAAAAERGF0YQcCAgAAAAkDAAAADwMAAADmAAAAAk1TRnQBSQFMAgEBDAEAAQwBAAEEAQABEAEAARABAAT/ASEBAAj/AUIBTQE2ATAGAAE2AwABKAMAAUADAAEwAwABAQEAASAJAAHEAQ4CAAHEAQ7/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wA6AAFCAU0BvgEBBgABPgMAASgDAAFAAwABMAMAAQEBAAEBCQABxAEOAgABxAEODQD//4b/Cw==
list32=AAEAAAD/////AQAAAAAAAAAMAgAAAFdTeXN0ZW0uV2luZG93cy5Gb3JtcywgVmVyc2lvbj00LjAuMC4wLCBDdWx0dXJlPW5ldXRyYWwsIFB1YmxpY0tleVRva2VuPWI3N2E1YzU2MTkzNGUwODkFAQAAACZTeXN0ZW0uV2luZG93cy5Gb3Jtcy5JbWFnZUxpc3RTdHJlYW1lcgEAAAAERGF0YQcCAgAAAAkDAAAADwMAAAAQAgAAAk1TRnQBSQFMAgEBDAEAAQwBAAEEAQABIAEAASABAAT/ASEBAAj/AUIBTQE2AcAGAAE2AwABKAMAAYADAAFgAwABAQEAASAJAAHEAQ4CAAHEAQ7/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wD/AP8A/wDKAAFCAU0BPgEGBgABPgMAASgDAAGAAwABYAMAAQEBAAEBCQABxAEOAgABxAEODQD///////////////8L/ws=

for f in "$@"; do
  grep -qE '(resources|ResourceManager)\.GetObject\("' "$f" || continue
  cls=$(sed -n 's/.*ComponentResourceManager(GetType(\([A-Za-z0-9_]*\))).*/\1/p' "$f" | head -1)
  if [ -n "$cls" ]; then base=$ns.$cls
  else base=$(sed -n 's/.*New [A-Za-z.]*ResourceManager("\([^"]*\)".*/\1/p' "$f" | head -1); fi
  [ -n "$base" ] || continue
  sed -nE -e 's/.*GetObject\("([^"]*)"\), *System\.Drawing\.Icon\).*/\1 icon/p;t' \
    -e 's/.*GetObject\("([^"]*16[^"]*)"\), *System\.Windows\.Forms\.ImageListStreamer\).*/\1 list16/p;t' \
    -e 's/.*GetObject\("([^"]*)"\), *System\.Windows\.Forms\.ImageListStreamer\).*/\1 list32/p;t' \
    -e 's/.*GetObject\("([^"]*)".*/\1 png/p' "$f" >> "$out/$base.lst"
done

pairs=()
for l in "$out"/*.lst; do
  [ -e "$l" ] || continue
  resx=${l%.lst}.resx
  {
    echo '<?xml version="1.0" encoding="utf-8"?>'
    echo '<root>'
    echo '  <resheader name="resmimetype"><value>text/microsoft-resx</value></resheader>'
    echo '  <resheader name="version"><value>2.0</value></resheader>'
    echo '  <resheader name="reader"><value>System.Resources.ResXResourceReader, System.Windows.Forms</value></resheader>'
    echo '  <resheader name="writer"><value>System.Resources.ResXResourceWriter, System.Windows.Forms</value></resheader>'
    sort -u "$l" | while read -r name kind; do
      case $kind in
        icon) echo "  <data name=\"$name\" type=\"System.Drawing.Icon, System.Drawing\" mimetype=\"application/x-microsoft.net.object.bytearray.base64\"><value>$ico</value></data>" ;;
        list16|list32) eval "v=\$$kind"
          echo "  <data name=\"$name\" mimetype=\"application/x-microsoft.net.object.binary.base64\"><value>$v</value></data>" ;;
        *) echo "  <data name=\"$name\" type=\"System.Drawing.Bitmap, System.Drawing\" mimetype=\"application/x-microsoft.net.object.bytearray.base64\"><value>$png</value></data>" ;;
      esac
    done
    echo '</root>'
  } > "$resx"
  pairs+=("$resx,${l%.lst}.resources")
done
[ ${#pairs[@]} -eq 0 ] || resgen /compile "${pairs[@]}"
