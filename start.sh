#!/usr/bin/env bash
# Builds PelriLio and starts it with its stand-ins from stubs/: the update-service stand-in on
# 127.0.0.1:8765 (the program's URL setting is pointed there), the example 1-Wire bus when
# PELRILIO_BUS names no file and ~/.config/PelriLio/bus.txt is missing, the report templates and
# the help viewer. Without a DISPLAY it runs under xvfb-run.
set -e
cd "$(dirname "$0")"
dotnet build PelriLio.slnx -nologo -v q
out=src/bin/Debug/net48
config="${XDG_CONFIG_HOME:-$HOME/.config}"
mkdir -p "$config/Dravevia/PelriLio/Reports" "$config/PelriLio"
cp -n src/Reports/*.rst "$config/Dravevia/PelriLio/Reports/"
[ -n "$PELRILIO_BUS" ] || cp -n stubs/bus.example.txt "$config/PelriLio/bus.txt"
sed -i 's#<value>http[^<]*SBSvc.asmx</value>#<value>http://127.0.0.1:8765/SBSvc.asmx</value>#' "$out/PelriLio.exe.config"
mono stubs/UpdateService/bin/Debug/net48/UpdateService.exe 8765 premium="${PREMIUM_VERSION-2.0}" free="${FREE_VERSION-1.1}" &
service=$!
trap 'kill $service' EXIT
cd "$out"
export MONO_IOMAP=all MONO_HELP_VIEWER="${MONO_HELP_VIEWER:-xchm}"
if [ -n "$DISPLAY" ]; then mono PelriLio.exe; else xvfb-run -a mono PelriLio.exe; fi
