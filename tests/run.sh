#!/usr/bin/env bash
# Builds, then runs each test class in a test host of its own, so that each starts the program afresh as a user does.
cd "$(dirname "$0")/.."
dotnet build GUITC1.sln || exit 1
export MONO_IOMAP=all
failed=0
for c in $(grep -ho '^Public Class [A-Za-z0-9]*Tests' tests/*.vb | cut -d' ' -f3); do
    # A home of its own: Mono's file dialogs open in the last folder kept in ~/.mono, and closing one on a
    # folder that holds images can deadlock with its thumbnail thread.
    HOME=$(mktemp -d) xvfb-run -a dotnet test tests/Tests.vbproj --no-build --filter "FullyQualifiedName~Tests.$c." || failed=1
done
exit $failed
