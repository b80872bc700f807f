# Sourced by start.sh and test.sh after their builds: builds the dwmapi and IP address stand-ins
# and starts the latter as the program's HTTP proxy; it stops when the calling script ends.
IP_SERVICE_PORT=${IP_SERVICE_PORT:-8765}
gcc -shared -fPIC -o stubs/dwmapi/libdwmapi.so stubs/dwmapi/dwmapi.c
dotnet build -v q -nologo stubs/IpService/IpService.vbproj >/dev/null
mono stubs/IpService/bin/Debug/net48/IpService.exe "$IP_SERVICE_PORT" &
IP_SERVICE_PID=$!
trap 'kill $IP_SERVICE_PID 2>/dev/null' EXIT
until (exec 3<>"/dev/tcp/127.0.0.1/$IP_SERVICE_PORT") 2>/dev/null; do kill -0 $IP_SERVICE_PID; sleep 0.2; done
export http_proxy=http://127.0.0.1:$IP_SERVICE_PORT
export LD_LIBRARY_PATH=$PWD/stubs/dwmapi${LD_LIBRARY_PATH:+:$LD_LIBRARY_PATH}
