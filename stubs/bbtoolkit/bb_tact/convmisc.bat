#!/bin/sh
exec mono "$(dirname "$0")/../bin/bbtoolkit.exe" convmisc "$@"
