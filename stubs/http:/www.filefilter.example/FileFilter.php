#!/bin/sh
# Stand-in for the browser opening the program's website (Buy licence, the logo, the download
# button, the trial expiry). Mono (Debian's 6.8) runs Process.Start("http://www.filefilter.example/
# FileFilter.php") as a program of that name looked up on PATH, which is this file (it finds
# xdg-open but does not run it); it hands the address to the browser stand-in xdg-open.
exec "${0%%/http:*}/xdg-open" "http:${0#*/http:}"
