#!/usr/bin/env bash
# Builds KrEditor Mini and starts it with Mono; under Xvfb where there is no display.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build src -nologo -v q -clp:ErrorsOnly
cd src/bin/Debug/net48
export MONO_HELP_VIEWER="${MONO_HELP_VIEWER:-xchm}"
case "${LC_ALL:-}" in ""|C|C.*|POSIX) unset LC_ALL
  case "${LANG:-}" in ""|C|C.*|POSIX) export LANG=de_DE.UTF-8 ;; esac ;; esac
if [ -z "${DISPLAY:-}" ]; then exec xvfb-run -a -s "-screen 0 1600x1200x24" mono KrEditorMini195.exe; fi
exec mono KrEditorMini195.exe
