' The plug-in keeps its state in modules and forms, as one NX session does: tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
