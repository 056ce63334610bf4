#!/bin/bash
# Builds stubs/Hosts/path/ with the host programs started by name (msiexec and cmd.exe by P2, WINWORD.EXE by P1) as small
# wrappers calling mono, and exports/prints PATH with it in front. Use: source stubs/Hosts/path.sh
# (after dotnet build). CONFIGURATION=Release picks the Release builds.
h="$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)"
mkdir -p "$h/path"
for n in msiexec cmd.exe WINWORD.EXE; do
  printf '#!/bin/sh\nexec mono "%s" "$@"\n' "$h/${n%.*}/bin/${CONFIGURATION:-Debug}/net48/${n%.*}.exe" > "$h/path/$n"
  chmod +x "$h/path/$n"
done
export PATH="$h/path:$PATH"
echo "PATH=$PATH"
