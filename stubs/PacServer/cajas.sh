#!/usr/bin/env bash
# Runs a program that answers in message boxes (004's and 005's Module1) without a person: under
# Xvfb, each box is photographed to cajas/NN.png and closed with Enter (needs xdotool, imagemagick).
# Use: MONO_IOMAP=all xvfb-run -a bash cajas.sh mono path/to/Program.exe [args]
"$@" &
P=$!
mkdir -p cajas
i=0
while kill -0 $P 2>/dev/null && [ $i -lt 60 ]; do
  sleep 1
  if [ -n "$(xdotool search --onlyvisible --name '' 2>/dev/null)" ]; then
    import -window root "cajas/$(printf %02d $i).png" 2>/dev/null || true
    xdotool key Return 2>/dev/null || true
    i=$((i+1))
  fi
done
kill $P 2>/dev/null || true
wait $P
