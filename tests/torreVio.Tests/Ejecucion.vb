'The forms share one X display under Mono: the test classes run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
