' The program keeps shared state in Core.Runtime and My.Settings: tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
