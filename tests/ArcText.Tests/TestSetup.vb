' The plug-in keeps its state in modules and forms, and the NX stand-in has one session per process, as NX
' has: the tests run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
