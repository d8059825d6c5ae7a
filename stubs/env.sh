# Settings of this machine that GalroFen needs under Mono, for the start command and the tests.
here=$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)
export MONO_IOMAP=all
export FONTCONFIG_FILE="$here/fonts/fonts.conf"
export ALSA_CONFIG_PATH="$here/sound/asound.conf"
# The folder that stands in for drive C: (Environ("SystemDrive") & "\SeldaVik\").
export SystemDrive="${SystemDrive:-$HOME/GalroFen/C}"
mkdir -p "$SystemDrive"
# Windows' rundll32 (stubs/rundll32: printui.dll's PrintUIEntry, with CUPS), on the path for Shell().
case ":$PATH:" in *":$here/rundll32:"*) ;; *) export PATH="$here/rundll32:$PATH" ;; esac
# The folder that stands in for Windows' start-up folder (ApplicationData\Microsoft\Windows\Start
# Menu\Programs\Startup; ApplicationData is XDG_CONFIG_HOME, by default ~/.config).
mkdir -p "${XDG_CONFIG_HOME:-$HOME/.config}/Microsoft/Windows/Start Menu/Programs/Startup"
# Runs a command on the display; without one, on a virtual 1600x900 screen (Xvfb) with a small
# window manager, which gives the focus back to a form when a dialog on it closes, as Windows does.
on_display() {
  if [ -n "${DISPLAY:-}" ]; then "$@"; return; fi
  xvfb-run -a -s "-screen 0 1600x900x24" bash -c \
    'openbox >/dev/null 2>&1 & "$@"' _ "$@"
}
