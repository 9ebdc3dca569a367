# Paths for the stand-ins of stubs/ and for the code's backslash paths; sourced by test.sh and start.sh.
here="$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)"
export LD_LIBRARY_PATH="$here/stubs/lib${LD_LIBRARY_PATH:+:$LD_LIBRARY_PATH}"
export PATH="$here/stubs/bin:$PATH"
export MONO_IOMAP=all
