#!/bin/bash
# Builds every part, then runs all tests under Mono and Xvfb.
set -e
cd "$(dirname "$0")"
dotnet build VisitorManagementSystem.sln -nologo -v q
packages=$(dotnet nuget locals global-packages -l | sed 's/^[^:]*: *//')
runner="$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
# The runner starts from the visitor management system's folder, so that the program's own code
# finds its files there (Application.StartupPath) as it does when started by its user.
cp "$(dirname "$runner")"/* bin/VisitorManagementSystem/
rc=0
export MONO_IOMAP=all
# The tests' network traffic stays on loopback, in a network namespace of their own.
unshare -n sh -c 'ip link set lo up && xvfb-run -a -s "-screen 0 1280x1024x24" mono bin/VisitorManagementSystem/xunit.console.exe bin/Tests/Tests.dll -noshadow -xml bin/Tests/results.xml' || rc=$?
pkill -f 'bin/VisitorManagementSystem' || true
python3 -c "
import xml.etree.ElementTree as T
a = T.parse('bin/Tests/results.xml').getroot().find('assembly')
print(a.get('passed') + ' passed, ' + str(int(a.get('failed')) + int(a.get('errors'))) + ' failed')"
exit $rc
