#!/bin/sh
# Part of the browser stand-in. Mono 6.8 (Debian 12) finds xdg-open for Process.Start("www.elnotro.com")
# but never runs it; it runs only a program of the address's name found on PATH. This hands the
# address on to xdg-open, as Mono means to.
exec xdg-open "$(basename "$0")"
