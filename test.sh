#!/usr/bin/env bash
# Builds PROTNET.sln and runs the xunit tests under Mono inside Xvfb.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build PROTNET.sln -nologo -v q -clp:ErrorsOnly
runner=$(find ~/.nuget/packages/xunit.runner.console/2.9.3 -name xunit.console.exe -path "*net472*" | head -n 1)
MONO_IOMAP=all xvfb-run -a -s "-screen 0 1280x1024x24" mono "$runner" tests/bin/Debug/PROTNET.Tests.dll -parallel none -noshadow
