#!/usr/bin/env bash
# Stand-in for the Windows host around Window Hider: makes, in Mono's registry, the keys that
# every Windows has (the Run key of HKEY_CURRENT_USER), lets Windows paths with backslashes stand
# (MONO_IOMAP=all), then runs the command given.
mkdir -p "$HOME/.mono/registry/CurrentUser/software/microsoft/windows/currentversion/run"
export MONO_IOMAP=all
exec "$@"
