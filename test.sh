#!/usr/bin/env bash
# Builds the program and its tests, and runs the tests (xunit under Mono) against MariaDB on a display.
set -e
. "$(dirname "$0")/scripts/common.sh"
# xunit's console runner needs the facade assemblies (mono-devel) and System.Xml.Linq.
PACKAGES="$PACKAGES mono-devel libmono-system-xml-linq4.0-cil"
install_missing
TESTS=$ROOT/tests/bin/Debug
build "$ROOT/tests/seltavel.Tests.vbproj" "$OUT" "$TESTS"
# The tests reload their own database, pos_test, and leave the program's alone.
start_db pos_test
start_display
start_printers
RUNNER=$(dotnet nuget locals global-packages --list | sed 's/^global-packages: *//')xunit.runner.console/2.9.3/tools/net48/xunit.console.exe
cd "$TESTS"
MONO_IOMAP=all mono "$RUNNER" seltavel.Tests.dll -noshadow -noappdomain "$@"
