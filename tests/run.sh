#!/usr/bin/env bash
# Builds the solution and runs the tests under Mono, on a display (Xvfb when none is set).
# The database tests use the MariaDB on 127.0.0.1:3306 with user root_admin / secret (.ci/run sets it up).
set -euo pipefail
cd "$(dirname "$0")/.."
# The program wants a dd/MM/yyyy date and a comma decimal (it ends at the start otherwise).
export LANG=es_ES.UTF-8
export MONO_IOMAP=all LD_LIBRARY_PATH="$PWD/stubs/lib${LD_LIBRARY_PATH:+:$LD_LIBRARY_PATH}"
# The native stand-ins of the fiscal printers' DLLs (Mono loads lib<name>.so for <name>.dll).
mkdir -p stubs/lib
for c in stubs/*/*.c; do gcc -shared -fPIC -o "stubs/lib/lib$(basename "$c" .c).so" "$c"; done
dotnet build Selvitix.sln -nologo -clp:ErrorsOnly
runner=$(ls "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe)
cd tests/Selvitix.Tests/bin/Debug/net48
correr() {
  if [ -n "${DISPLAY:-}" ]; then mono "$runner" Selvitix.Tests.dll "$@"
  else xvfb-run -a -s "-screen 0 1280x1024x24" mono "$runner" Selvitix.Tests.dll "$@"; fi
}
# Now and then Mono aborts inside libgdiplus (free() on a corrupted heap in GdipDeleteRegion), a crash
# of the runtime and not a failed test: a run that ends by a signal (exit code 128 and up) runs once more.
rc=0; correr "$@" || rc=$?
if [ "$rc" -ge 128 ]; then rc=0; correr "$@" || rc=$?; fi
exit "$rc"
