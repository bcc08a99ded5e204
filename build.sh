#!/usr/bin/env bash
# ./build.sh          builds every project in Scoreboard.slnx
# ./build.sh test     builds, then runs every test assembly under Mono and Xvfb;
#                     the last line is "N passed, N failed"
set -euo pipefail
cd "$(dirname "$0")"
# The tests share one X server (Xvfb), which does not reset when its last client leaves: a new test
# process connecting during a reset could not open the display.
if [ "${1:-}" = test ] && [ -z "${BUILD_SH_UNDER_XVFB:-}" ]; then
  BUILD_SH_UNDER_XVFB=1 exec xvfb-run -a -s "-screen 0 1280x1024x24 -noreset" ./build.sh "$@"
fi
dotnet build Scoreboard.slnx -nologo -v quiet -clp:ErrorsOnly
[ "${1:-}" = test ] || exit 0

runner=$(ls "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
export MONO_IOMAP=all
# The tests run in a home of their own: Mono's registry starts empty there, and ALSA gets a null
# sound device (without a sound card, Mono's sound playback never ends and keeps a thread busy).
home=$(mktemp -d)
printf 'pcm.!default { type null }\n' > "$home/.asoundrc"
passed=0; failed=0; status=0
for dll in tests/*/bin/Debug/net48/*.Tests.dll; do
  out=$(mktemp)
  # Windows Forms under Mono is not safe across threads: the tests run one at a time.
  timeout 900 env HOME="$home" mono "$runner" "$dll" -noshadow -nologo -parallel none 2>&1 | tee "$out" || status=1
  line=$(grep -E 'Total: [0-9]+, Errors: [0-9]+, Failed: [0-9]+' "$out" | tail -1 || true)
  if [ -z "$line" ]; then echo "no result from $dll"; status=1; continue; fi
  total=$(sed -E 's/.*Total: ([0-9]+).*/\1/' <<<"$line")
  errors=$(sed -E 's/.*Errors: ([0-9]+).*/\1/' <<<"$line")
  fails=$(sed -E 's/.*Failed: ([0-9]+).*/\1/' <<<"$line")
  skipped=$(sed -E 's/.*Skipped: ([0-9]+).*/\1/' <<<"$line")
  passed=$((passed + total - fails - skipped))
  failed=$((failed + fails + errors))
  rm -f "$out"
done
echo "$passed passed, $failed failed"
[ "$failed" -eq 0 ] && [ "$status" -eq 0 ]
