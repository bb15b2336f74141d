#!/bin/sh
# Stand-in for the help viewer, the host program that opens the .chm help files. Mono's
# Help.ShowHelp starts the program named in MONO_HELP_VIEWER with the file as its argument; this
# one shows which file it was asked to open, and adds it to $HELP_VIEWER_LOG when that is set.
echo "Help viewer asked to open: $*"
if [ -n "$HELP_VIEWER_LOG" ]; then echo "$*" >> "$HELP_VIEWER_LOG"; fi
if [ -n "$DISPLAY" ] && command -v xmessage > /dev/null; then
    xmessage -center -timeout 10 "Help viewer asked to open: $*" &
fi
