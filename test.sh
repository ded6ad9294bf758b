#!/bin/bash
# Builds every part, then runs all tests under Mono and Xvfb.
set -e
cd "$(dirname "$0")"
dotnet build VisitorManagementSystem.sln -nologo -v q
packages=$(dotnet nuget locals global-packages -l | sed 's/^[^:]*: *//')
runner="$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
rc=0
xvfb-run -a -s "-screen 0 1280x1024x24" mono "$runner" bin/Tests/Tests.dll -noshadow -xml bin/Tests/results.xml || rc=$?
python3 -c "
import xml.etree.ElementTree as T
a = T.parse('bin/Tests/results.xml').getroot().find('assembly')
print(a.get('passed') + ' passed, ' + str(int(a.get('failed')) + int(a.get('errors'))) + ' failed')"
exit $rc
