#!/usr/bin/env bash
# Starts the program on $DISPLAY against stubs/StatsService (the stand-in for the stats service)
# with the sample sites, in a HOME of its own (.start/) whose user.config points hsapiurl at it.
set -e
cd "$(dirname "$0")"
dotnet build stubs -nologo -v q && dotnet build src -nologo -v q
port=8377
exe="$PWD/src/bin/Debug/net48/ElteZa.exe"
export HOME="$PWD/.start" LD_LIBRARY_PATH="$PWD/stubs/bin/Debug/net48"
# Mono's settings provider keeps user.config in a folder named after the SHA-1 of the exe's URL.
settings="$HOME/.local/share/ElteZa/ElteZa.exe_Url_$(printf 'file://%s' "$exe" | sha1sum | cut -c1-40)"
if [ ! -f "$settings/user.config" ]; then
  # Every setting is written, as Mono saves a setting that still has its default value as empty.
  mkdir -p "$settings"
  {
    echo '<?xml version="1.0" encoding="utf-8"?><configuration><configSections>'
    echo '<sectionGroup name="userSettings" type="System.Configuration.UserSettingsGroup, System">'
    echo '<section name="ElteZa.My.MySettings" type="System.Configuration.ClientSettingsSection, System" />'
    echo '</sectionGroup></configSections><userSettings><ElteZa.My.MySettings>'
    for s in hsapicode= hsmode=0 hsnotify=1 hsplay=1 hsmute=1 hskeepalive=1 appx=0 appy=0 hsfloat=1 \
             "hsapiurl=http://127.0.0.1:$port/api/chrome.php"; do
      echo "<setting name=\"${s%%=*}\" serializeAs=\"String\"><value>${s#*=}</value></setting>"
    done
    echo '</ElteZa.My.MySettings></userSettings></configuration>'
  } > "$settings/user.config"
  cp stubs/sample-sites.json "$HOME/sites.json"
fi
mono stubs/bin/Debug/net48/StatsService.exe $port "$HOME/sites.json" &
trap 'kill $!' EXIT
mono "$exe"
