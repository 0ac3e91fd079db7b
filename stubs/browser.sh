#!/bin/sh
# Stand-in for a web browser (a host program): records each start and its arguments, one line a
# start, in $BROWSER_LOG (default: browser-starts.txt in the home folder).
echo "$(date '+%Y-%m-%d %H:%M:%S') $*" >> "${BROWSER_LOG:-$HOME/browser-starts.txt}"
