#!/bin/sh
# Stand-in for the VideoPlayer host program: it plays nothing and appends
# "VideoPlayer <link>" to played.log in the current directory.
echo "VideoPlayer $*" >> played.log
