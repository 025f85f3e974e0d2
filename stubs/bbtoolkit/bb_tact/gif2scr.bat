#!/bin/sh
exec mono "$(dirname "$0")/../bin/bbtoolkit.exe" gif2scr "$@"
