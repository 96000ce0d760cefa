# Sourced by test.sh and start.sh: starts the SQL Server and web stand-ins on free loopback
# ports and points the programs at them (config files next to the exe, http_proxy).
standin_dir=$(mktemp -d)

wait_for_line() { # file pattern: the port from the stand-in's "listening" line
  for _ in $(seq 1 300); do
    grep -q "$2" "$1" 2>/dev/null && { grep -o "$2[0-9]*" "$1" | head -1 | grep -o '[0-9]*$'; return; }
    sleep 0.1
  done
  cat "$1" >&2; return 1
}

start_standins() {
  dotnet stubs/SqlServer/bin/Debug/SqlServer.dll 0 "$standin_dir/selbenor.db" 002_RenveDex/src/schema.sql selbenor selbenor >"$standin_dir/sql.log" 2>&1 &
  sql_pid=$!
  cp -r stubs/WebSources/data "$standin_dir/web"
  dotnet stubs/WebSources/bin/Debug/WebSources.dll 0 "$standin_dir/web" >"$standin_dir/web.log" 2>&1 &
  web_pid=$!
  SQL_PORT=$(wait_for_line "$standin_dir/sql.log" "listening on 127.0.0.1:") || return 1
  WEB_PORT=$(wait_for_line "$standin_dir/web.log" "listening on ") || return 1
  export http_proxy=http://127.0.0.1:$WEB_PORT no_proxy=127.0.0.1,localhost MONO_IOMAP=all
  export SELBENOR_WEB_DATA="$standin_dir/web"
}

point_config_at_standin() { # exe folder
  for f in config.xml NortavikICM alertas; do
    [ -f "$1/$f" ] && sed -i "s|<servidor>[^<]*</servidor>|<servidor>127.0.0.1,$SQL_PORT</servidor>|" "$1/$f"
  done
  return 0
}

stop_standins() {
  kill "${sql_pid:-}" "${web_pid:-}" 2>/dev/null
  rm -rf "$standin_dir"
}
