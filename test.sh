#!/usr/bin/env bash
# Installs what a clean Debian machine lacks, builds every part, its tests, stubs/ and the examples,
# and runs every xunit test under Mono on a virtual display.
# Prints "N passed, N failed" at the end; exits non-zero when a test fails or none ran.
set -u
cd "$(dirname "$0")"

missing=()
for p in mono-complete xvfb libgdiplus; do
    dpkg -s "$p" >/dev/null 2>&1 || missing+=("$p")
done
if [ ${#missing[@]} -gt 0 ]; then
    sudo=""; [ "$(id -u)" -eq 0 ] || sudo="sudo"
    $sudo apt-get update -qq && DEBIAN_FRONTEND=noninteractive $sudo apt-get install -y -qq "${missing[@]}" >/dev/null || exit 1
fi

dotnet build Tornetro.slnx -nologo -v q || exit 1

export MONO_IOMAP=all
if [ -z "${DISPLAY:-}" ]; then
    Xvfb :97 -screen 0 1280x1024x24 >/dev/null 2>&1 &
    xvfb=$!
    trap 'kill $xvfb 2>/dev/null' EXIT
    export DISPLAY=:97
    sleep 1
fi

packages=$(dotnet nuget locals global-packages --list | sed 's/^global-packages: //')
runner="$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
results=$(mktemp -d)
passed=0; failed=0
for dll in */tests/bin/Debug/net48/*.Tests.dll; do
    name=$(basename "$dll" .dll)
    mono "$runner" "$dll" -noshadow -xml "$results/$name.xml"
    line=$(grep -o '<assembly [^>]*>' "$results/$name.xml" 2>/dev/null)
    if [ -z "$line" ]; then
        echo "$name: the runner wrote no results"
        failed=$((failed + 1))
        continue
    fi
    p=$(sed -n 's/.* passed="\([0-9]*\)".*/\1/p' <<<"$line")
    f=$(sed -n 's/.* failed="\([0-9]*\)".*/\1/p' <<<"$line")
    e=$(sed -n 's/.* errors="\([0-9]*\)".*/\1/p' <<<"$line")
    passed=$((passed + p)); failed=$((failed + f + e))
done
echo "$passed passed, $failed failed"
[ "$failed" -eq 0 ] && [ "$passed" -gt 0 ]
