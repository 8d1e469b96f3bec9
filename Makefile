# Builds yourRadio, the tests and the user32 stand-in beside each exe; `make test` runs the
# tests (they need an X display: xvfb-run -a make test).
SHELL = /bin/bash
OUTPUTS = src/bin/Debug/net48 stubs/Logger32/bin/Debug/net48 tests/bin/Debug/net48
XUNIT = $(HOME)/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe

build:
	dotnet build tests
	for dir in $(OUTPUTS); do gcc -shared -fPIC -o $$dir/libuser32.so stubs/user32.c -lX11 || exit 1; done

# A fresh settings folder each run, so that the tests start from the defaults. The last line
# sums up the run as "N passed, N failed".
test: build
	set -o pipefail; XDG_DATA_HOME=$$(mktemp -d) mono $(XUNIT) tests/bin/Debug/net48/yourRadio.Tests.dll -parallel none -noshadow \
	| awk '{ print } /Total: / { for (i = 1; i < NF; i++) n[$$i] = $$(i + 1) + 0; \
	  printf "%d passed, %d failed\n", n["Total:"] - n["Failed:"] - n["Errors:"] - n["Skipped:"], n["Failed:"] + n["Errors:"] }'

.PHONY: build test
