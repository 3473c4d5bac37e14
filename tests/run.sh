#!/bin/bash
# Builds the tests and runs them under Mono with the stand-ins of stubs/ (see README.md), in a
# home, registry and copy of the served pages of their own.
set -e
cd "$(dirname "$0")/.."
dotnet build tests -nologo -v q
runner=${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe
scratch=$(mktemp -d)
trap 'rm -rf "$scratch"' EXIT
cp -r stubs/www "$scratch/www"
HOME=$scratch MONO_REGISTRY_PATH=$scratch/registry AGU_WWW=$scratch/www \
    stubs/sandbox.sh mono "$runner" tests/bin/Debug/net48/AutoGraphicsUpdater.Tests.dll -parallel none -noshadow
