' The forms share one display and the program's modules; the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
