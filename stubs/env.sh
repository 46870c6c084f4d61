# Builds the main program and the site stand-in and starts the stand-in on 127.0.0.1:$SITE_PORT
# (8086 unless set), then points http_proxy at it and puts stubs/ on PATH for
# explorer.exe. Sourced from the checkout's top folder by start.sh and tests/run.sh.
dotnet build 001_20/src/20.vbproj -nologo -v q
dotnet build stubs/site/site.vbproj -nologo -v q
SITE_PORT=${SITE_PORT:-8086}
mono stubs/site/bin/Debug/net48/site.exe "$SITE_PORT" &
site=$!
trap 'kill $site' EXIT
for i in $(seq 50); do (exec 3<>/dev/tcp/127.0.0.1/$SITE_PORT) 2>/dev/null && break; sleep 0.2; done
export http_proxy=http://127.0.0.1:$SITE_PORT PATH="$PWD/stubs:$PATH" MONO_IOMAP=all LANG=C.UTF-8
