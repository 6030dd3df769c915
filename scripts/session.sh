# Sourced by start.sh and test.sh: the en-IN culture the program reads dates in (the locale is
# generated where missing), and a display (Xvfb where $DISPLAY is empty).
if ! locale -a | grep -qi '^en_IN\.utf8$'; then
  sed -i 's/^# *\(en_IN UTF-8\)/\1/' /etc/locale.gen
  grep -q '^en_IN UTF-8' /etc/locale.gen || echo 'en_IN UTF-8' >>/etc/locale.gen
  locale-gen >/dev/null
fi
export LANG=en_IN.UTF-8
if [ -z "$DISPLAY" ]; then
  export DISPLAY=:${XVFB_DISPLAY:-99}
  xdpyinfo >/dev/null 2>&1 || { Xvfb "$DISPLAY" -screen 0 1920x1080x24 >/dev/null 2>&1 & sleep 2; }
fi
