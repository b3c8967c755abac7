#!/bin/sh
# Part of the server stand-in: points the messenger's own registry settings (Mono's registry under
# ~/.mono/registry, key HKCU\Software\Alvivio\ElveLia Messenger) at the stand-in on this machine:
# MessengerServerIP = 127.0.0.1, MessengerServerPortNo = $1 (default 38000). Other values stay.
port=${1:-38000}
key="$HOME/.mono/registry/CurrentUser/software/alvivio/elvelia messenger"
mkdir -p "$key"
[ -f "$key/values.xml" ] || printf '<values>\n</values>\n' > "$key/values.xml"
perl -0pi -e 's#<value name="MessengerServer(IP|PortNo)"[^>]*(/>|>[^<]*</value>)\n?##g' "$key/values.xml"
sed -i "s#</values>#<value name=\"MessengerServerIP\" type=\"string\">127.0.0.1</value>\n<value name=\"MessengerServerPortNo\" type=\"int\">$port</value>\n</values>#" "$key/values.xml"
