' The tests share the program's settings, clipboard and forms: run them one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
