# Sourced by stubs/start.sh and tests/run.sh: installs what a new machine lacks (Mono, Xvfb, and
# xwininfo for the tests), gives the programs a display, and makes in Mono's registry the Run key
# that every Windows has.
if ! command -v mono > /dev/null || ! command -v Xvfb > /dev/null || ! command -v xwininfo > /dev/null; then
    apt-get update && DEBIAN_FRONTEND=noninteractive apt-get install -y mono-complete xvfb x11-utils || exit 1
fi
export MONO_IOMAP=all
if [ -z "${DISPLAY:-}" ]; then
    export DISPLAY=:99
    if ! kill -0 $(cat /tmp/.X99-lock 2> /dev/null) 2> /dev/null; then
        rm -f /tmp/.X11-unix/X99
        Xvfb :99 -screen 0 1024x768x24 > /dev/null 2>&1 &
        for _ in $(seq 50); do [ -e /tmp/.X11-unix/X99 ] && break; sleep 0.1; done
    fi
fi
mkdir -p /etc/mono/registry/LocalMachine/software/microsoft/windows/currentversion/run
