' The tests share windows, the settings file beside them and the stand-in's script: one at a time.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>
