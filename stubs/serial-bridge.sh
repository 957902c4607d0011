#!/bin/sh
# Stand-in for the RS232 cable: a pseudo-terminal linked at /dev/ttyUSB0 (a name Mono lists as a
# serial port), bridged by socat to the instrument stand-in on 127.0.0.1:10733. socat ends when the
# program closes the port, so it is started again each time.
while :; do
    socat pty,link=/dev/ttyUSB0,raw,echo=0 tcp:127.0.0.1:10733 2>/dev/null
    sleep 0.2
done
