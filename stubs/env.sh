# Settings of this machine that GalroFen needs under Mono, for the start command and the tests.
here=$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)
export MONO_IOMAP=all
export FONTCONFIG_FILE="$here/fonts/fonts.conf"
export ALSA_CONFIG_PATH="$here/sound/asound.conf"
# The folder that stands in for drive C: (Environ("SystemDrive") & "\SeldaVik\").
export SystemDrive="${SystemDrive:-$HOME/GalroFen/C}"
mkdir -p "$SystemDrive"
