#!/usr/bin/env bash
# Builds and starts dalvovik with its stand-ins: an SMTP server on 127.0.0.1:25 that prints each
# mail, the SMS gateway (stubs/SmsGateway) on 127.0.0.1:8090, and stubs/ on PATH for iexplore.exe.
# Without a display it runs under Xvfb.
set -e
cd "$(dirname "$0")"
[ -n "${DISPLAY:-}" ] || exec xvfb-run -a "$0" "$@"
dotnet build src -v q -nologo
dotnet build stubs/SmsGateway -v q -nologo
python3 -W ignore -m smtpd -n -c DebuggingServer 127.0.0.1:25 & smtp=$!
mono stubs/SmsGateway/bin/Debug/net48/SmsGateway.exe 8090 & sms=$!
trap 'kill $smtp $sms' EXIT
PATH="$PWD/stubs:$PATH" MONO_IOMAP=all mono src/bin/Debug/net48/dalvovik.exe
