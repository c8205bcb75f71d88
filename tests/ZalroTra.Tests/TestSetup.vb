' Windows Forms under Mono is not safe to drive from several threads at once.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
