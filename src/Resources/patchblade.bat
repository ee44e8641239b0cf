@echo off
rem Patch script written into the game folder and started there by the installer.
rem It registers the compatibility database written beside it.
sdbinst -q Blade.sdb
