' The tests share one site, database and domain: they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
