# Sourced by start.sh and test.sh: installs Mono (and Xvfb where XVFB=1) when they are missing, and
# gives Mono's registry the Run key that Windows always has, which Form_settings reads at load.
packages=""
[ -f /usr/lib/mono/4.5/System.Windows.Forms.dll ] || packages="mono-devel libmono-system-windows-forms4.0-cil"
[ "${XVFB:-0}" = 1 ] && ! command -v Xvfb >/dev/null && packages="$packages xvfb xauth"
if [ -n "$packages" ]; then
  apt-get update -q && DEBIAN_FRONTEND=noninteractive apt-get install -y -q $packages || exit 1
fi
mkdir -p /etc/mono/registry/LocalMachine/software/microsoft/windows/currentversion/run
export MONO_IOMAP=all
