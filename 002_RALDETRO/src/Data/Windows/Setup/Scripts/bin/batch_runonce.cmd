@echo off
rem Ium OOBE: started once at the first logon, opens Ium OOBE Assist.
start "" "%WINDIR%\Setup\Scripts\IumOOBEAssist.exe"
