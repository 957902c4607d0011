# Builds and starts the stand-ins for what is not on this machine: the instrument (a TCP server on
# 127.0.0.1:10733), the RS232 cable (serial-bridge.sh) and the serial line's modem signals
# (modemlines.c, preloaded into the program as $MODEMLINES). Sourced by tests/run.sh and start.sh;
# the stand-ins stop when that script ends. Linking /dev/ttyUSB0 needs root.
standins=$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)
dotnet build "$standins/instrument/Instrument.vbproj" -nologo -v q >/dev/null || exit 1
mkdir -p "$standins/bin"
gcc -shared -fPIC -o "$standins/bin/modemlines.so" "$standins/modemlines.c" -ldl || exit 1
MODEMLINES="$standins/bin/modemlines.so"
mono "$standins/instrument/bin/Debug/net48/Instrument.exe" >/dev/null &
instrument=$!
"$standins/serial-bridge.sh" &
bridge=$!
trap 'kill $bridge $instrument 2>/dev/null; pkill -f "socat pty,link=/dev/ttyUSB0"' EXIT
for _ in $(seq 50); do
    (echo >/dev/tcp/127.0.0.1/10733) 2>/dev/null && [ -e /dev/ttyUSB0 ] && break
    sleep 0.2
done
