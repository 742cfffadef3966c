' The tests share the program's state (ZenvozoIO, modIris.Prog): they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
