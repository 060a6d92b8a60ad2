#!/bin/sh
# Stand-in for the MediaPlayer host program: it plays nothing and appends
# "MediaPlayer <link>" to played.log in the current directory.
echo "MediaPlayer $*" >> played.log
