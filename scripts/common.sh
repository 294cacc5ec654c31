# Shared by test.sh and start.sh: installs what the program needs, gives it a display and
# starts the web service stand-in from stubs/. Sourced from the project root.

install_needs() {
    if ! command -v mono >/dev/null || ! command -v Xvfb >/dev/null; then
        local sudo=""
        [ "$(id -u)" = 0 ] || sudo=sudo
        $sudo apt-get update
        DEBIAN_FRONTEND=noninteractive $sudo apt-get install -y mono-complete xvfb
    fi
}

started_pids=()

stop_started() {
    [ ${#started_pids[@]} -eq 0 ] || kill "${started_pids[@]}" 2>/dev/null || true
}

# Starts Xvfb on the first free display when there is no DISPLAY.
need_display() {
    [ -z "${DISPLAY:-}" ] || return 0
    local n=99
    while [ -e "/tmp/.X11-unix/X$n" ] || [ -e "/tmp/.X$n-lock" ]; do n=$((n + 1)); done
    Xvfb ":$n" -screen 0 1280x1024x24 -nolisten tcp >/dev/null 2>&1 &
    started_pids+=($!)
    until [ -e "/tmp/.X11-unix/X$n" ]; do kill -0 $! && sleep 0.2; done
    export DISPLAY=":$n"
    echo "No DISPLAY was set: started Xvfb on display $DISPLAY"
}

# Builds and starts the web service stand-in on a free localhost port; sets STUB_URL.
start_stub() {
    dotnet build stubs/WebServices -nologo -v q
    local port
    while :; do
        port=$((20000 + RANDOM % 40000))
        (echo >"/dev/tcp/127.0.0.1/$port") 2>/dev/null || break
    done
    mono stubs/WebServices/bin/Debug/net48/WebServicesStub.exe "$port" &
    started_pids+=($!)
    until (echo >"/dev/tcp/127.0.0.1/$port") 2>/dev/null; do kill -0 $! && sleep 0.2; done
    STUB_URL="http://127.0.0.1:$port/webservices/webservices.asmx"
}
