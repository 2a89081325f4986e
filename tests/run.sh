#!/usr/bin/env bash
# Builds the program and its tests, then runs every test under mono on a virtual X display.
set -o pipefail
cd "$(dirname "$0")"
dotnet build RADECAdjust.Tests.vbproj -nologo -v q || exit 1
runner=$(dotnet msbuild RADECAdjust.Tests.vbproj -getProperty:NuGetPackageRoot)xunit.runner.console/2.9.3/tools/net48/xunit.console.exe
xvfb-run -a -s "-screen 0 1024x768x24" mono "$runner" bin/Debug/net48/RADECAdjust.Tests.dll -parallel none | tee /tmp/radec-tests.log
status=$?
awk '/Total: /{gsub(",",""); for(i=1;i<=NF;i++){if($i=="Total:")t=$(i+1); if($i=="Failed:")f=$(i+1); if($i=="Errors:")e=$(i+1)}} END{print t-f " passed, " f+e " failed"}' /tmp/radec-tests.log
exit $status
