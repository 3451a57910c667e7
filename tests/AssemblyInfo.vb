' The tests share Globals' Shared settings and the running site's service folder: run them one at a time.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>
