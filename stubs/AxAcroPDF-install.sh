#!/bin/sh
# Install step of the Adobe Reader stand-in (stubs/AxAcroPDF.vb). The lab simulator opens its
# manuals only when Adobe Reader looks installed: a key HKLM\Software\Adobe\Acrobat Reader\<version>\InstallPath
# with a default value. This writes that key into Mono's machine registry store
# ($MONO_REGISTRY_PATH, or /etc/mono/registry), whose layout is one folder per key and the
# key's values in values.xml. Run it once before starting the program (as a user who can write there).
store="${MONO_REGISTRY_PATH:-/etc/mono/registry}"
key="$store/LocalMachine/software/adobe/acrobat reader/11.0/installpath"
mkdir -p "$key" || exit 1
printf '<values>\n  <value name="" type="string">%s</value>\n</values>\n' "$(cd "$(dirname "$0")" && pwd)" > "$key/values.xml"
echo "Adobe Reader stand-in installed: $key"
