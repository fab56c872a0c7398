#!/bin/sh
# 启动内容网站替身（stubs/Site）和指向它的程序；没有显示器时在 Xvfb 里运行（见 README）。
cd "$(dirname "$0")"
dotnet build -nologo -v q src/QQ.vbproj && dotnet build -nologo -v q stubs/Site/Site.vbproj || exit 1
[ -n "$DISPLAY" ] || exec xvfb-run -a -s "-screen 0 1280x800x24" "$0" "$@"
mono stubs/Site/bin/Debug/net48/Site.exe 8089 &
site=$!
PATH="$PWD/stubs:$PATH" MONO_IOMAP=all http_proxy=http://127.0.0.1:8089 mono src/bin/Debug/net48/QQ.exe
kill $site
