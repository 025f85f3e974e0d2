#!/bin/sh
exec mono "$(dirname "$0")/../bin/bbtoolkit.exe" loftemps2bmp "$@"
