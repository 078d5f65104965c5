#!/usr/bin/env bash
# Builds the solution and runs every test project under Mono (with a virtual display and the
# database stand-in), then prints 'N passed, N failed'.
set -u
cd "$(dirname "$0")/.."
export MONO_IOMAP=all LANG=es_PY.UTF-8
dotnet build Elrivo.sln -nologo -v q || exit 1
scripts/db.sh start || exit 1
trap 'scripts/db.sh stop' EXIT
runner=$(ls -d ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
rm -rf TestResults; mkdir -p TestResults
status=0
for dll in tests/*/bin/Debug/*.Tests.dll; do
  name=$(basename "$dll" .dll)
  xvfb-run -a mono "$runner" "$dll" -noshadow -parallel none -xml "TestResults/$name.xml" || status=1
done
passed=0; failed=0
for x in TestResults/*.xml; do
  [ -f "$x" ] || continue
  p=$(grep -o '<assembly [^>]*' "$x" | grep -o ' passed="[0-9]*"' | grep -o '[0-9]*')
  f=$(grep -o '<assembly [^>]*' "$x" | grep -o ' failed="[0-9]*"' | grep -o '[0-9]*')
  e=$(grep -o '<assembly [^>]*' "$x" | grep -o ' errors="[0-9]*"' | grep -o '[0-9]*')
  passed=$((passed + p)); failed=$((failed + f + e))
done
[ "$passed" -gt 0 ] || status=1
[ "$failed" -eq 0 ] || status=1
echo "$passed passed, $failed failed"
exit $status
