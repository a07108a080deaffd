#!/usr/bin/env bash
# Serves both example sites on loopback with Debian's nginx in front of fastcgi-mono-server4:
# the C# site on $CS_PORT (8081), the VB site on $VB_PORT (8082).
#   ./serve.sh         start both in the background and print their addresses
#   ./serve.sh stop    stop them
set -eu
top=$(cd "$(dirname "$0")" && pwd)
run=${DOCK_RUN_DIR:-/tmp/dock-sites}
cs_port=${CS_PORT:-8081}
vb_port=${VB_PORT:-8082}

stop() {
	[ -f "$run/nginx.pid" ] && nginx -p "$run" -c "$run/nginx.conf" -s stop 2>/dev/null || true
	for pid in "$run"/*.mono.pid; do
		[ -f "$pid" ] && { kill "$(cat "$pid")" 2>/dev/null || true; rm -f "$pid"; }
	done
	return 0
}

server() { # name port site-folder
	cat <<CONF
	server {
		listen 127.0.0.1:$2;
		root $3;
		location / {
			include /etc/nginx/fastcgi_params;
			fastcgi_param PATH_INFO "";
			fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
			fastcgi_pass unix:$run/$1.sock;
		}
	}
CONF
}

if [ "${1:-start}" = stop ]; then stop; exit 0; fi
stop
mkdir -p "$run"
export MONO_IOMAP=all
for site in cs:001_TelerikDockExamplesCSharp vb:002_TelerikDockExamplesVBNET; do
	name=${site%%:*}
	rm -f "$run/$name.sock"
	fastcgi-mono-server4 --applications=/:"$top/${site#*:}/src" --socket=unix --filename="$run/$name.sock" \
		>"$run/$name.log" 2>&1 &
	echo $! >"$run/$name.mono.pid"
done
cat >"$run/nginx.conf" <<CONF
pid $run/nginx.pid;
error_log $run/nginx.log;
events {}
http {
	access_log off;
	client_body_temp_path $run/body;
	fastcgi_temp_path $run/fastcgi;
$(server cs "$cs_port" "$top/001_TelerikDockExamplesCSharp/src")
$(server vb "$vb_port" "$top/002_TelerikDockExamplesVBNET/src")
}
CONF
nginx -p "$run" -c "$run/nginx.conf"
# nginx's workers must be able to write to the sockets; then wait for each site to answer.
for _ in $(seq 60); do [ -S "$run/cs.sock" ] && [ -S "$run/vb.sock" ] && break; sleep 1; done
chmod 666 "$run"/*.sock
for port in "$cs_port" "$vb_port"; do
	for _ in $(seq 120); do
		[ "$(curl -s -o /dev/null -w '%{http_code}' "http://127.0.0.1:$port/web.config")" != 502 ] && break
		sleep 1
	done
done
echo "C# site: http://127.0.0.1:$cs_port/"
echo "VB site: http://127.0.0.1:$vb_port/"
