This marker file stands for the page precompiled into bin/App.dll; keep it.
