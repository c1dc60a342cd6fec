<html><body><pre><!--#include file="chatlog.txt"--></pre></body></html>
