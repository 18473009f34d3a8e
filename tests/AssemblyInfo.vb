' The forms share the program's global state (db, datos): the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
