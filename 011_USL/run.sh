#!/bin/sh
# 启动应收应付管理 (Mono): 先启动本机的 SQL Server 替身 (stubs/sqlserver, 端口运行时选定,
# 数据在 DATADIR, 第一次运行时建立 YSYF 库), 把 USL.exe.config 的 ConnectionString 指向它,
# 再运行 USL.exe; 没有显示器时用 xvfb-run。程序退出后停止数据库替身。
# 用法: 011_USL/run.sh [DATADIR]      (DATADIR 默认 ~/.ysyf-data)
set -e
ROOT=$(cd "$(dirname "$0")/.." && pwd)
DATA=${1:-$HOME/.ysyf-data}
BIN=$ROOT/011_USL/src/bin/Debug
[ -f "$BIN/USL.exe" ] || dotnet build "$ROOT/011_USL/src/USL.vbproj"
mkdir -p "$DATA"

PORT=$(python3 -c 'import socket; s=socket.socket(); s.bind(("127.0.0.1", 0)); print(s.getsockname()[1])')
"$ROOT/stubs/sqlserver/dbup.sh" "$PORT" "$DATA" "$ROOT/005_MELSALIN/src/SQL/YSYF.sql"
trap 'kill $(cat "$DATA/server.pid") 2>/dev/null || true' EXIT INT TERM

sed -i "s|key=\"ConnectionString\" value=\"[^\"]*\"|key=\"ConnectionString\" value=\"Data Source=127.0.0.1,$PORT;Initial Catalog=YSYF;User ID=sa;Password=sa\"|" "$BIN/USL.exe.config"

cd "$BIN"
if [ -n "$DISPLAY" ]; then
    MONO_IOMAP=all mono USL.exe
else
    MONO_IOMAP=all xvfb-run -a mono USL.exe
fi
