# Sourced by ./start and tests/run. Mono's SerialPort.Open fails on a pseudo-terminal while it
# sets the line signals; MONO_CONFIG then points at a copy of Mono's config that maps that call
# to a harmless libc function, so the program and the meter stand-in can talk over a pty pair.
export MONO_CONFIG
MONO_CONFIG=$(mktemp)
sed '/<dllmap dll="MonoPosixHelper"/i <dllmap dll="MonoPosixHelper"><dllentry dll="libc.so.6" name="set_signal" target="abs"/></dllmap>' /etc/mono/config > "$MONO_CONFIG"
