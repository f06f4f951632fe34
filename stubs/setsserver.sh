#!/bin/sh
# Stands in for the program's sets web server (the address in the setsserver setting): serves a
# folder holding websets.txt and one <name>.html page and one <name>.qz set per set, on 127.0.0.1.
# Usage: setsserver.sh [port [folder]]  (defaults 8000 and stubs/sets beside this script)
exec python3 -m http.server "${1:-8000}" --bind 127.0.0.1 --directory "${2:-$(dirname "$0")/sets}"
