#!/usr/bin/env bash
# Readies this machine for the programs and their tests, then runs the command given to it:
# adds once the /etc/hosts lines that point the servers' names at the stand-ins, builds the solution
# and the kernel32 stand-in, starts Xvfb (when there is no display) and the stand-in servers (when
# port 43 does not answer), and runs "$@" with the browser engine stand-in in reach of Mono.
# Example: bash stubs/start.sh mono src/whois/bin/Debug/net48/whois.exe
set -e
root=$(cd "$(dirname "$0")/.." && pwd)

if ! grep -q "whois.nic.uk" /etc/hosts; then
    cat >> /etc/hosts <<'HOSTS'
# whois stand-ins (stubs/start.sh); nothing answers on 127.0.0.4: a whois server that is down
127.0.0.1 whois.arin.net whois.crsnic.net whois.verisign-grs.com whois.pir.org www.updates.example
127.0.0.2 whois.registrar.example
127.0.0.3 whois.iana.org
127.0.0.4 whois.nic.uk
HOSTS
fi

dotnet build "$root/whois.slnx" -nologo -v q >&2
gcc -shared -fPIC -o "$root/src/whois_cli/bin/Debug/net48/libkernel32.so" "$root/stubs/kernel32.c"

if [ -z "$DISPLAY" ]; then
    export DISPLAY=:99
    # a display is taken only while the Xvfb that locked it lives; a socket left by a dead one is not
    if ! kill -0 $(cat /tmp/.X99-lock 2> /dev/null) 2> /dev/null; then
        rm -f /tmp/.X99-lock /tmp/.X11-unix/X99
        Xvfb :99 -screen 0 1280x1024x24 > /dev/null 2>&1 &
        for i in $(seq 50); do [ -e /tmp/.X11-unix/X99 ] && break; sleep 0.2; done
    fi
fi

if ! (exec 3<> /dev/tcp/127.0.0.1/43) 2> /dev/null; then
    nohup mono "$root/stubs/servers/bin/Debug/net48/stand-in-servers.exe" > /tmp/stand-in-servers.log 2>&1 &
    for i in $(seq 50); do (exec 3<> /dev/tcp/127.0.0.1/43) 2> /dev/null && break; sleep 0.2; done
fi

# Mono's own terminal driver reads keys itself, raw and echoed, over the mode that whois_cli sets
# through the kernel32 stand-in; with TERM=dumb Mono reads standard input as the terminal gives it.
export TERM=dumb MONO_BROWSER_ENGINE=webkit MONO_PATH="$root/stubs/mono-webkit/bin/Debug/net48"
"$@"
