#!/bin/bash
# Stand-in serial line for the Citizen display: a pseudo-terminal pair from socat, the driver's end at
# $1 (default /tmp/citizen-host), the display's end read by the stand-in display (CitizenDisplay.exe),
# which prints the lines it shows. A pty has no modem lines, so Mono's SerialPort fails to raise DTR/RTS
# on it: $TMPDIR/citizen-mono.config is Mono's config with that one call (set_signal) made a no-op;
# start the driver's program with MONO_CONFIG pointing to it. Runs until killed.
host=${1:-/tmp/citizen-host}
disp=${host}-display
cfg=${TMPDIR:-/tmp}/citizen-mono.config
lib=libMonoPosixHelper.so
entries=""
for f in open_serial close_serial read_serial write_serial poll_serial discard_buffer get_bytes_in_buffer is_baud_rate_legal set_attributes get_signals breakprop; do
  entries="$entries<dllentry dll=\"$lib\" name=\"$f\" target=\"$f\" />"
done
sed "s#^\s*<dllmap dll=\"MonoPosixHelper\" target=\"\([^\"]*\)\" os=\"!windows\" />#<dllmap dll=\"MonoPosixHelper\" target=\"\1\" os=\"!windows\">$entries<dllentry dll=\"libc.so.6\" name=\"set_signal\" target=\"isatty\" /></dllmap>#" /etc/mono/config > "$cfg"
socat pty,raw,echo=0,link="$host" pty,raw,echo=0,link="$disp" &
pids=$!
trap 'kill $pids 2>/dev/null' EXIT
trap 'exit 0' TERM INT
for i in $(seq 50); do [ -e "$disp" ] && break; sleep 0.1; done
mono "$(dirname "$0")/bin/Debug/net48/CitizenDisplay.exe" "$disp" &
pids="$pids $!"
wait
