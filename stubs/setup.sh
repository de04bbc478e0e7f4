# Prepares this machine for the two programs and starts the stand-ins of the hosts it lacks.
# Source it (". stubs/setup.sh"): it exports the settings that point the programs at the stand-ins.
# Working state (served files, received reports and mails, registry, tools' record): $ALRIRO_STATE.
STUBS=$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)
export ALRIRO_STATE=${ALRIRO_STATE:-/tmp/alriro-stubs}
mkdir -p "$ALRIRO_STATE/downloads"
[ -f "$ALRIRO_STATE/downloads/PCInfoVersion.html" ] || printf 1.0.0.0 > "$ALRIRO_STATE/downloads/PCInfoVersion.html"
[ -d "$ALRIRO_STATE/registry" ] || cp -r "$STUBS/registry" "$ALRIRO_STATE/registry"
mkdir -p "$ALRIRO_STATE/open/http:" && ln -sfn "$STUBS/bin/xdg-open" "$ALRIRO_STATE/open/http:/www.alriro.example"
export MONO_REGISTRY_PATH=$ALRIRO_STATE/registry MONO_IOMAP=all PATH=$STUBS/bin:$ALRIRO_STATE/open:$PATH

grep -q smtp.helpdesk.example /etc/hosts || echo "127.0.0.1 smtp.helpdesk.example" >> /etc/hosts
if [ ! -f "$ALRIRO_STATE/smtp-cert.pem" ]; then
    openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj /CN=smtp.helpdesk.example \
        -addext subjectAltName=DNS:smtp.helpdesk.example \
        -keyout "$ALRIRO_STATE/smtp-key.pem" -out "$ALRIRO_STATE/smtp-cert.pem" 2>/dev/null
    # Mono may trust an older certificate of this name, from an earlier state folder: that one goes,
    # from both of its stores (cert-sync would otherwise drop the new one that takes its file name).
    for f in ~/.config/.mono/certs/Trust/* ~/.config/.mono/new-certs/Trust/*; do
        { openssl x509 -inform der -in "$f" -noout -subject || openssl x509 -in "$f" -noout -subject; } 2>/dev/null |
            grep -q smtp.helpdesk.example && rm "$f"
    done
    cert-sync --user "$ALRIRO_STATE/smtp-cert.pem" >/dev/null
fi

if [ -z "${DISPLAY:-}" ]; then
    export DISPLAY=:77
    xdotool getdisplaygeometry >/dev/null 2>&1 || { Xvfb :77 -screen 0 1280x1024x24 >/dev/null 2>&1 & sleep 2; }
fi

# start NAME COMMAND...: starts a stand-in unless its pid file names a live process (a zombie is not).
start() {
    local pid=$ALRIRO_STATE/$1.pid
    [ -f "$pid" ] && ps -o stat= -p "$(cat "$pid")" | grep -q '^[^Z]' && return
    shift; "$@" >>"$ALRIRO_STATE/stand-ins.log" 2>&1 & echo $! > "$pid"
}
start web python3 "$STUBS/webserver.py" 8765 "$ALRIRO_STATE"
start smtp /usr/bin/python3 "$STUBS/smtpserver.py" "$ALRIRO_STATE"
export http_proxy=http://127.0.0.1:8765
sleep 1
