#!/usr/bin/env bash
# Ends the nginx and fastcgi-mono-server4 that scripts/start.sh started.
run=${RUN_DIR:-/tmp/procedure-refund-site}
for name in nginx-main fastcgi; do
    [ -f "$run/$name.pid" ] && kill -- -"$(cat "$run/$name.pid")" 2>/dev/null
    rm -f "$run/$name.pid"
done
true
