' The NX stand-in has one session per process (its parts, work part and undo marks), as NX has: the tests
' that use it run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
