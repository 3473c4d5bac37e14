#!/bin/sh
# Stand-in for the PC itself: writes, where they are missing, the registry values that a Windows
# PC with an AMD card and Catalyst holds, into Mono's file registry (HKEY_LOCAL_MACHINE under
# $MONO_REGISTRY_PATH or /etc/mono/registry, HKEY_CURRENT_USER under ~/.mono/registry).
# Values already there stay, so what the program writes survives a restart.
set -e
hklm=${MONO_REGISTRY_PATH:-/etc/mono/registry}/LocalMachine
hkcu=$HOME/.mono/registry/CurrentUser

# seed KEY_FOLDER [NAME VALUE]: Mono keeps a key as a lower-cased folder with a values.xml.
seed() {
    mkdir -p "$1"
    [ -f "$1/values.xml" ] || printf '<values>\n</values>\n' > "$1/values.xml"
    [ $# -eq 3 ] || return 0
    grep -q "name=\"$2\"" "$1/values.xml" ||
        sed -i "s|</values>|<value name=\"$2\"\ntype=\"string\">$3</value>\n</values>|" "$1/values.xml"
}

adapter=$hklm/system/currentcontrolset/control/class/{4d36e968-e325-11ce-bfc1-08002be10318}/0000
seed "$adapter" DriverDesc "AMD Radeon HD 7800 Series"
seed "$adapter" Catalyst_Version "13.11"
seed "$adapter" DriverVersion "13.250.18.0"
seed "$adapter" DriverDate "11-12-2013"
seed "$adapter" ProviderName "Advanced Micro Devices, Inc."
seed "$hkcu/software/ati/ace/settings/apm" LastImportedVersion "2013.1111.1829.33208"
seed "$hkcu/software/microsoft/windows/currentversion/run"
