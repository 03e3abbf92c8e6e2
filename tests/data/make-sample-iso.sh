#!/usr/bin/env bash
# Makes a small Windows-like sample ISO for the tests and for trying 002 by hand:
# sources\boot.wim with two images (image 2 holds Windows\System32\config\DEFAULT, SOFTWARE and
# SYSTEM as .reg text, the reg.exe stand-in's hive format, and Windows\Media\Startup.mp3),
# sources\install.wim, sources\setup.exe, setup.exe, support\, boot\etfsboot.com and
# efi\microsoft\boot\efisys.bin. Needs wimlib-imagex and xorriso. Usage: make-sample-iso.sh OUT.iso
set -euo pipefail
out=$1
work=$(mktemp -d)
trap 'rm -rf "$work"' EXIT
tree=$work/iso pe=$work/pe setup=$work/setup os=$work/os
mkdir -p "$tree"/{sources,support/logging,boot,efi/microsoft/boot} "$pe/Windows/System32" \
    "$setup/Windows/System32/config" "$setup/Windows/Media" "$setup/sources" "$os/Windows/System32"
echo "Windows PE" > "$pe/Windows/System32/winpeshl.ini"
printf 'Windows Registry Editor Version 5.00\r\n\r\n[Keyboard Layout\\Preload]\r\n"1"="0000040c"\r\n"2"="00000409"\r\n' \
    > "$setup/Windows/System32/config/DEFAULT"
printf 'Windows Registry Editor Version 5.00\r\n\r\n[Microsoft\\Windows NT\\CurrentVersion]\r\n"ProductName"="Windows 10 Pro"\r\n' \
    > "$setup/Windows/System32/config/SOFTWARE"
printf 'Windows Registry Editor Version 5.00\r\n\r\n[Setup]\r\n"SystemSetupInProgress"=dword:00000001\r\n' \
    > "$setup/Windows/System32/config/SYSTEM"
echo "startup sound" > "$setup/Windows/Media/Startup.mp3"
echo "setup" > "$setup/sources/setup.exe"
echo "Windows" > "$os/Windows/System32/ntoskrnl.exe"
wimlib-imagex capture "$pe" "$tree/sources/boot.wim" "Microsoft Windows PE (x64)" >/dev/null
wimlib-imagex append "$setup" "$tree/sources/boot.wim" "Microsoft Windows Setup (x64)" >/dev/null
wimlib-imagex capture "$os" "$tree/sources/install.wim" "Windows 10 Pro" "Windows 10 Pro" >/dev/null
for file in sources/setup.exe setup.exe support/logging/actionqueue.dll sources/setupprep.exe sources/lang.ini; do
    echo "$file" > "$tree/$file"
done
head -c 2048 /dev/zero > "$tree/boot/etfsboot.com"
head -c 1474560 /dev/zero > "$tree/efi/microsoft/boot/efisys.bin"
xorriso -as mkisofs -quiet -J -joliet-long -V SAMPLE_X64 -o "$out" "$tree"
