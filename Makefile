# make test: builds the stand-ins (cc), the program and the tests (dotnet), and runs the tests
# under Mono in a virtual X display. make: builds without testing.
XUNIT = $(shell dotnet nuget locals global-packages --list | sed 's/^[^/]*//')/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe

all:
	$(MAKE) -C stubs
	dotnet build tests

test: all
	LD_LIBRARY_PATH=$(CURDIR)/stubs xvfb-run -a mono $(XUNIT) tests/bin/Debug/net48/WindowsApplication1.Tests.dll -noshadow

.PHONY: all test
