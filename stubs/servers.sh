#!/usr/bin/env bash
# Starts or stops the stand-in servers (every stubs/*Server project, built by ./build.sh or dotnet build)
# on 127.0.0.1, in the background, under Mono. Usage: stubs/servers.sh start|stop
cd "$(dirname "$0")"
run=/tmp/zenritor-servers; mkdir -p $run
case "${1:-start}" in
start)
    for proj in *Server/*.vbproj; do
        [ -e "$proj" ] || continue
        name=$(dirname "$proj")
        dotnet build "$proj" -nologo -clp:ErrorsOnly >/dev/null || { echo "$name: build failed"; continue; }
        exe=$(ls "$name"/bin/Debug/*.exe | head -1)
        MONO_IOMAP=all nohup mono "$exe" >"$run/$name.log" 2>&1 &
        echo $! >"$run/$name.pid"; echo "$name started ($exe)"
    done
    sleep 2 ;;
stop)
    for pid in $run/*.pid; do [ -e "$pid" ] && kill "$(cat "$pid")" 2>/dev/null; rm -f "$pid"; done ;;
esac
