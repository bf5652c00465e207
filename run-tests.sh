#!/usr/bin/env bash
# Installs what is missing from Debian's packages, starts the SQL Server stand-in, builds every
# part and runs the tests under Mono and Xvfb. Ends with the line "N passed, N failed".
set -euo pipefail
cd "$(dirname "$0")"
need=()
for p in mono-devel libmono-system-windows-forms4.0-cil xvfb xauth mariadb-server fonts-urw-base35 fonts-arphic-uming; do
  dpkg -s "$p" >/dev/null 2>&1 || need+=("$p")
done
if [ ${#need[@]} -gt 0 ]; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq "${need[@]}" >/dev/null
fi
[ -f stubs/SqlServer/start.sh ] && bash stubs/SqlServer/start.sh
dotnet build DorneVex.sln -nologo -v q
runner="$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')/nunit.consolerunner/3.16.3/tools/nunit3-console.exe"
export MONO_IOMAP=all FONTCONFIG_FILE="$PWD/fonts.conf"
log=$(mktemp)
set +e
xvfb-run -a -s "-screen 0 1024x768x24" mono "$runner" bin/DorneVex.Tests/DorneVex.Tests.dll \
  --noresult --inprocess --workers=1 > "$log" 2>&1
rc=$?
set -e
sed -n "/^Errors, Failures/,/^Run Settings/p" "$log" | head -60 || true
summary=$(grep -m1 "Test Count:" "$log" || true)
passed=$(echo "$summary" | sed -n 's/.*Passed: \([0-9]*\).*/\1/p')
failed=$(echo "$summary" | sed -n 's/.*Failed: \([0-9]*\).*/\1/p')
echo "${passed:-0} passed, ${failed:-0} failed"
[ "$rc" -eq 0 ] && [ -n "$passed" ]
