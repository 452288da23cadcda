#!/usr/bin/env bash
# Builds everything; "test" then runs the tests under Mono and Xvfb; "run" starts the program.
set -euo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all LC_ALL=C.UTF-8
case "${1:-}" in
  test)
    dotnet build tests/Pan.Tests -nologo -v q
    xvfb-run -a -s "-screen 0 1280x800x24" dotnet test tests/Pan.Tests --no-build -nologo ;;
  run)
    shift
    dotnet build 002_Pan/src -nologo -v q
    mono 002_Pan/src/bin/Debug/net48/Pan.exe "$@" ;;
  *)
    dotnet build tests/Pan.Tests -nologo -v q ;;
esac
