#!/usr/bin/env bash
# Starts the stand-ins (SQL Server, web services, SMTP) on this machine, then EasyWorkHost <job> [args] under Xvfb.
cd "$(dirname "$0")/.."
export MONO_IOMAP=all MONO_BROWSER_ENGINE=webkit
cert-sync --user stubs/Services/localhost.crt >/dev/null 2>&1  # trust the web-service stand-in's own TLS certificate
dotnet build Prinevia.sln -nologo -v q -clp:ErrorsOnly >/dev/null || { echo "build failed"; exit 1; }
DATA=$(mktemp -d); pids=()
trap 'kill ${pids[@]} 2>/dev/null; wait 2>/dev/null; rm -rf "$DATA"' EXIT
if [ -f stubs/SqlServer/bin/Debug/net10.0/SqlServer.dll ]; then
  dotnet stubs/SqlServer/bin/Debug/net10.0/SqlServer.dll --port 14330 --data "$DATA" --schema database >"$DATA/sql.log" 2>&1 & pids+=($!)
fi
if [ -f stubs/Services/bin/Debug/net10.0/Services.dll ]; then
  dotnet stubs/Services/bin/Debug/net10.0/Services.dll --urls http://127.0.0.1:15080 >"$DATA/services.log" 2>&1 & pids+=($!)
fi
/usr/bin/python3 -m aiosmtpd -n -l 127.0.0.1:2525 -c aiosmtpd.handlers.Debugging stdout >"$DATA/smtp.log" 2>&1 & pids+=($!)
for port in 14330 15080 2525; do
  for i in $(seq 1 50); do (echo >/dev/tcp/127.0.0.1/$port) 2>/dev/null && break; sleep 0.2; done
done
cd examples/EasyWorkHost/bin/Debug/net48
xvfb-run -a -s "-screen 0 1920x1200x24" mono EasyWorkHost.exe "$@"; rc=$?
[ -s "$DATA/smtp.log" ] && { echo "--- SMTP server received:"; cat "$DATA/smtp.log"; }
exit $rc
