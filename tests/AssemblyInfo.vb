' The tests drive one Windows Forms program: they run one at a time.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>
