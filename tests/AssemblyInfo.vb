' Forms share one UI thread: the tests run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
