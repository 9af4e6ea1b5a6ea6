#!/bin/sh
# Runs a command with what Torudake needs from stubs/ under Mono: the registry stand-in in
# stubs/registry (read through MONO_REGISTRY_PATH) and MONO_IOMAP=all for the paths the code
# joins with "\".
here=$(cd "$(dirname "$0")" && pwd)
export MONO_IOMAP=all MONO_REGISTRY_PATH="$here/registry"
exec "$@"
