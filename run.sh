#!/bin/bash
# Starts SytaVan inside the host stand-in: ./run.sh NAME [key=value ...]
# NAME is an FRMXX* form or an NTSXX* tile; the keys are the call parameters (strPar1, dPar1, bPar1 ...).
set -euo pipefail
cd "$(dirname "$0")"
dotnet build stubs/Start -nologo -v q -clp:ErrorsOnly >&2
export MONO_IOMAP=all
if [ -n "${DISPLAY:-}" ]; then
  exec mono stubs/Start/bin/Debug/net48/Start.exe "$@"
else
  exec xvfb-run -a -s "-screen 0 1280x1024x24" mono stubs/Start/bin/Debug/net48/Start.exe "$@"
fi
