@echo off
rem Copies the automation library written beside this file into the agent's folder.
copy /Y "%~dp0System.Management.Automation.dll" "%ProgramFiles(x86)%\LabTech Client\"
