' The tests share one display, one registry and one installation: run them one at a time.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>
