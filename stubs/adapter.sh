#!/usr/bin/env bash
# Starts and stops the stand-in for the USB-serial DALI adapter (AdapterStub, a pseudo-terminal linked
# as /dev/ttyUSB0) and writes the Mono config that lets Mono's SerialPort open that pseudo-terminal.
#   stubs/adapter.sh build | config | start | stop | status
#   config prints the config file's path: MONO_CONFIG=$(stubs/adapter.sh config) mono src/bin/Debug/net48/daliConfig.exe
#   env: ADAPTER_LINK (default /dev/ttyUSB0), ADAPTER_LOG (frame log, default stubs/obj/adapter.log), ADAPTER_SEED
# Sourcing the file defines the same as functions adapter_build, adapter_config, adapter_start, adapter_stop.
adapter_dir=$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)
adapter_state="$adapter_dir/obj"
adapter_exe="$adapter_dir/AdapterStub/bin/Debug/net48/AdapterStub.exe"

adapter_build() {
    dotnet build "$adapter_dir/AdapterStub/AdapterStub.vbproj" -nologo -v q
}

adapter_config() {
    mkdir -p "$adapter_state"
    local out="$adapter_state/mono.config"
    { sed '/<\/configuration>/,$d' /etc/mono/config; cat "$adapter_dir/mono-serial.dllmap"; echo '</configuration>'; } > "$out"
    export MONO_CONFIG="$out"
    echo "$out"
}

adapter_start() {
    local link=${ADAPTER_LINK:-/dev/ttyUSB0}
    [ -f "$adapter_exe" ] || adapter_build || return 1
    adapter_config > /dev/null
    adapter_stop
    env -u MONO_CONFIG mono "$adapter_exe" --link "$link" --log "${ADAPTER_LOG:-$adapter_state/adapter.log}" --seed "${ADAPTER_SEED:-1}" \
        > "$adapter_state/adapter.out" 2>&1 < /dev/null &
    echo $! > "$adapter_state/adapter.pid"
    for _ in $(seq 100); do
        [ -L "$link" ] && { echo "MONO_CONFIG=$MONO_CONFIG"; return 0; }
        kill -0 "$(cat "$adapter_state/adapter.pid")" 2> /dev/null || break
        sleep 0.1
    done
    echo "adapter stand-in did not start, see $adapter_state/adapter.out" >&2
    return 1
}

adapter_stop() {
    local link=${ADAPTER_LINK:-/dev/ttyUSB0} pid
    if [ -f "$adapter_state/adapter.pid" ]; then
        pid=$(cat "$adapter_state/adapter.pid")
        kill "$pid" 2> /dev/null
        for _ in $(seq 50); do kill -0 "$pid" 2> /dev/null || break; sleep 0.1; done
        rm -f "$adapter_state/adapter.pid"
    fi
    # Removes the link only when it points at a pseudo-terminal.
    if [ -L "$link" ] && [[ $(readlink "$link") == /dev/pts/* ]]; then rm -f "$link"; fi
    return 0
}

adapter_status() {
    local pidf="$adapter_state/adapter.pid"
    if [ -f "$pidf" ] && kill -0 "$(cat "$pidf")" 2> /dev/null; then
        echo "running, pid $(cat "$pidf"), ${ADAPTER_LINK:-/dev/ttyUSB0} -> $(readlink "${ADAPTER_LINK:-/dev/ttyUSB0}")"
    else
        echo "stopped"; return 1
    fi
}

if [ "${BASH_SOURCE[0]}" = "$0" ]; then
    case "${1:-}" in
        build | config | start | stop | status) "adapter_$1" ;;
        *) echo "usage: $0 build|config|start|stop|status" >&2; exit 2 ;;
    esac
fi
