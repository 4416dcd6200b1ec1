' Forms drawn on two threads at once crash Mono inside fontconfig: the tests run one at a time.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>
