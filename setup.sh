#!/usr/bin/env bash
# Installs what this machine lacks (Mono, Xvfb, CUPS with cups-pdf, xdotool), builds the stubs/ and
# every project, and starts the cups-pdf printer. Then `source env.sh` sets the paths the stubs need.
set -e
cd "$(dirname "$0")"
if ! command -v mono >/dev/null || ! command -v xvfb-run >/dev/null || ! command -v cupsd >/dev/null || ! command -v xdotool >/dev/null; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq --no-install-recommends \
    mono-complete xvfb xauth cups cups-bsd cups-client cups-pdf xdotool >/dev/null
fi
# The printer: cupsd with a cups-pdf queue as the default.
if ! lpstat -r 2>/dev/null | grep -q "is running"; then
  mkdir -p /run/cups; cupsd
  sleep 1
fi
if ! lpstat -d 2>/dev/null | grep -q PDF; then
  lpadmin -p PDF -E -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd
  lpadmin -d PDF
fi
# The designers' font "Microsoft Sans Serif" is not here: Nimbus Sans (the stand-in for Arial) takes its
# place, as DejaVu Sans is too tall for the text of the forms' 21-pixel buttons.
cat > /etc/fonts/conf.d/51-microsoft-sans-serif.conf <<'EOF'
<?xml version="1.0"?>
<!DOCTYPE fontconfig SYSTEM "fonts.dtd">
<fontconfig><alias><family>Microsoft Sans Serif</family><prefer><family>Nimbus Sans</family></prefer></alias></fontconfig>
EOF
[ -x stubs/build.sh ] && stubs/build.sh
dotnet build Tests/Tests.vbproj -nologo -v q
