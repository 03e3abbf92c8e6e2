#!/usr/bin/env bash
# Builds both programs, the stand-ins of stubs/ and the tests, and lays the stand-ins out:
# stubs/bin/ (put on PATH by stubs/run.sh) gets dism.exe, DISM.exe, cmd.exe, reg (and reg.exe), explorer.exe,
# xdg-open and the kit; 002's bin\ (and the tests', from where they run it) gets 7z.exe and oscdimg.exe.
# `bash build.sh test` then runs all the tests under Xvfb (with xvfb-run when no DISPLAY is set).
set -euo pipefail
cd "$(dirname "$0")"
for project in tests/Tests.vbproj stubs/WinTools/WinTools.vbproj stubs/DownloadServer/DownloadServer.vbproj; do
    dotnet build -nologo -v q "$project"
done
tools=stubs/bin
mkdir -p "$tools" 002_RALDETRO/src/bin/Debug/net48/bin tests/bin/Debug/net48/bin
cp stubs/DownloadServer/bin/Debug/net48/DownloadServer.exe "$tools/"
for name in dism.exe DISM.exe cmd.exe reg reg.exe Deployment_IumKit_x64_SFX.exe; do
    install -m 755 stubs/WinTools/bin/Debug/net48/WinTools.exe "$tools/$name"
done
for name in 7z.exe oscdimg.exe; do
    for program in 002_RALDETRO/src tests; do
        install -m 755 stubs/WinTools/bin/Debug/net48/WinTools.exe "$program/bin/Debug/net48/bin/$name"
    done
done
install -m 755 stubs/explorer.exe stubs/xdg-open "$tools/"
if [ "${1:-}" = test ]; then
    if [ -z "${DISPLAY:-}" ]; then exec xvfb-run -a -s "-screen 0 1024x768x24" bash "$0" test; fi
    cd tests/bin/Debug/net48
    ../../../../stubs/run.sh mono xunit.console.exe Tests.dll -noshadow -noappdomain -parallel none -xml ../../results.xml
fi
