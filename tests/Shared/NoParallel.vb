' The program keeps its state in globals, so tests run one at a time.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>
