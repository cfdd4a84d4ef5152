#!/bin/bash
# Builds the device stand-ins into the given folder (the programs' folder, bin/):
#   libLCAMUSB.so                      CH04U3SDK.dll, NET_USBIO.dll, NET_USBIO_EMP.dll,
#                                      NET_USBIOE_API.dll, NET_USB_API.dll (mapped with <dllmap>)
#   ANTCamOSDLL/ANTCamOSDLL1.dll       loaded by path through LoadLibraryEx
#   stroboLightDLL/stroboLightDLL02.dll  loaded by path through LoadLibraryEx
# Usage: stubs/devices/build.sh <output folder>
set -e
src=$(dirname "$0")
out=${1:?output folder}
mkdir -p "$out/ANTCamOSDLL" "$out/stroboLightDLL"
cc="gcc -shared -fPIC -O2 -Wall"
$cc -o "$out/libLCAMUSB.so" "$src/LCAMUSB/LCAMUSB.c"
$cc -o "$out/ANTCamOSDLL/ANTCamOSDLL1.dll" "$src/ANTCamOSDLL/ANTCamOSDLL1.c"
$cc -o "$out/stroboLightDLL/stroboLightDLL02.dll" "$src/stroboLightDLL/stroboLightDLL02.c"
