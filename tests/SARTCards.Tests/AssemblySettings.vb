' The program keeps its state in shared members and runs on one UI thread: tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
