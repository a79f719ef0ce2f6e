' The forms of the editing tests share one display; run the tests one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
