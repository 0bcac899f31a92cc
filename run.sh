#!/usr/bin/env bash
# Builds the program, the stand-ins in stubs/ and the tests into the program's output folder, then
# runs the tests under Xvfb ("bash run.sh test") or starts the program ("bash run.sh").
set -e
cd "$(dirname "$0")"
dotnet build tests/Tests.vbproj -nologo -v quiet
out=src/bin/Debug/net48
gcc -shared -fPIC stubs/win32.c -o $out/libuser32.so
cp $out/libuser32.so $out/libkernel32.so
# MONO_IOMAP reaches managed file calls only: native image loads and process starts take the program's
# backslash paths literally, so each such file gets a link whose name holds the backslash.
cd $out
# Mono starts the stand-ins that Shell names once they may be executed.
chmod +x Event_*.exe "Event Decompiler 2"/*.exe
for file in "Map List"/* "Event Decompiler 2"/*; do ln -sfn "$file" "${file/\//\\}"; done
export MONO_IOMAP=all
if [ "$1" = test ]; then
  # The runner runs beside the program and keeps the tests in its own domain (-noappdomain), so the
  # base folder that the program reads its files from is the program's.
  packages=$(dotnet nuget locals global-packages --list | sed 's/^global-packages: //')
  cp "$packages"/xunit.runner.console/2.9.3/tools/net48/* .
  # -noreset keeps Xvfb up when the tests' first X connection closes, so Windows Forms' own is not dropped.
  exec xvfb-run -a -s "-screen 0 1280x1024x24 -noreset" mono xunit.console.exe Tests.dll -noappdomain -parallel none
fi
exec mono WindowsApplication1.exe
