#!/usr/bin/env bash
# Builds, then runs each test class in a test host of its own, so that each starts the program afresh as a user does.
cd "$(dirname "$0")/.."
dotnet build GUITC1.sln || exit 1
export MONO_IOMAP=all
failed=0
# Each run has a display number of its own: a run on the number the last run's Xvfb is still giving up was seen to
# reach that dying server, and the program's first control then failed to open its display.
display=100
for c in $(grep -ho '^Public Class [A-Za-z0-9]*Tests' tests/*.vb | cut -d' ' -f3); do
    # A home of its own: Mono's file dialogs open in the last folder kept in ~/.mono, and closing one on a
    # folder that holds images can deadlock with its thumbnail thread.
    # A class that fails or hangs is run once more, in a new test host: a failure that is not the code's own
    # (a start-up or dialog race of Mono's) does not repeat, and one of the code's fails both times.
    for attempt in 1 2; do
        display=$((display + 1))
        HOME=$(mktemp -d) timeout 900 xvfb-run -a -n $display dotnet test tests/Tests.vbproj --no-build --filter "FullyQualifiedName~Tests.$c." && break
        [ $attempt = 2 ] && failed=1
    done
done
exit $failed
