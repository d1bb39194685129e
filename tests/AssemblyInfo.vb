' The programs keep one global database connection: no parallel test runs.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
