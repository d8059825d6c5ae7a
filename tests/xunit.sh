#!/usr/bin/env bash
# Runs the xunit console in the current folder. The runner prints its totals and then may not end
# (Mono waits at exit for the thread that runs the program's windows): it is stopped once its
# totals are out, and after 40 minutes at most. Exits 0 only when no test failed.
log=$(mktemp)
mono xunit.console.exe GalroFen.Tests.dll -noshadow -noappdomain -parallel none "$@" > "$log" 2>&1 &
pid=$!
for i in $(seq 2400); do
  kill -0 $pid 2>/dev/null || break
  if grep -q 'Total: ' "$log"; then sleep 5; break; fi
  sleep 1
done
kill $pid 2>/dev/null
cat "$log"
grep -q 'Total: .*Errors: 0, Failed: 0' "$log"
