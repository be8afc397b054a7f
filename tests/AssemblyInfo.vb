' The tests share the program's one connection (myCon) and setup globals: run them one at a time.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>
