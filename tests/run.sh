#!/usr/bin/env bash
# Starts the stand-in database, builds the program and its tests, and runs the tests under Xvfb.
set -euo pipefail
cd "$(dirname "$0")/.."
bash stubs/db.sh
dotnet build tests/MailGuard.Tests.vbproj
cd tests/bin/Debug/net48
xvfb-run -a mono "${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" \
  MailGuard.Tests.dll -noappdomain -xml results.xml
python3 -c "import re; t = open('results.xml').read(); print(re.search(r'passed=\"(\d+)\"', t)[1], 'passed,', re.search(r'failed=\"(\d+)\"', t)[1], 'failed')"
