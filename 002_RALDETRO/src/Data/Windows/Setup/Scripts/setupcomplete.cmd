@echo off
rem Ium OOBE: runs at the end of Windows Setup, imports its registry settings.
regedit /s "%WINDIR%\Setup\Scripts\bin\regedit.reg"
regedit /s "%WINDIR%\Setup\Scripts\bin\regedit_runonce.reg"
