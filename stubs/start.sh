#!/usr/bin/env bash
# Builds everything and starts one part against the stand-ins, the stand-in server serving
# stubs/content:
#   bash stubs/start.sh StartupManager | GetPlugins | Form1   a plug-in screen, in the copy of the
#                                                            stand-in host beside it
#   bash stubs/start.sh cleansync /SWITCH
cd "$(dirname "$0")/.." || exit 1
. stubs/setup.sh
dotnet build All.slnx -v q -nologo || exit 1
bash stubs/server.sh start || exit 1
screen() { exec mono "$1/StandInHost.exe" "$1/$2" "$3"; }
case "$1" in
StartupManager) screen 002_StartupManager/src/bin/Debug/net48 StartupManager.dll StartupManager.StartupManager ;;
GetPlugins | Form1) screen 003_GetPlugins/src/bin/Debug/net48 GetPlugins.dll "GetPlugins.$1" ;;
cleansync) exec mono 004_cleansync/src/bin/Debug/net48/cleansync.exe "${@:2}" ;;
*) echo "usage: bash stubs/start.sh StartupManager|GetPlugins|Form1|cleansync /SWITCH" >&2; exit 2 ;;
esac
