#!/usr/bin/env bash
# Stand-in printers: two CUPS queues, Laser (the default) and InkJet, whose device is a listener
# on a localhost port that writes each job it gets, unchanged, to its own file in
# stubs/printed/<printer, lower-cased>/. Also builds the stand-in spooler stubs/winspool.drv. Safe to run again.
set -e
cd "$(dirname "$0")"
pgrep -x cupsd >/dev/null || cupsd
until lpstat -r | grep -qx "scheduler is running"; do sleep 0.2; done
gcc -shared -fPIC -o winspool.drv winspool.c -lcups
port=9101
for printer in Laser InkJet; do
    dir=$PWD/printed/${printer,,}
    mkdir -p "$dir"
    pkill -f "TCP-LISTEN:$port," && sleep 0.5 || true
    setsid socat TCP-LISTEN:$port,bind=localhost,reuseaddr,fork \
        SYSTEM:"cat > $dir/.job-\$\$ && mv $dir/.job-\$\$ $dir/job-\$\$.prn" </dev/null >/dev/null 2>&1 &
    lpadmin -p $printer -v socket://localhost:$port -E
    port=$((port + 1))
done
lpadmin -d Laser
