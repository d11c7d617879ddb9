' One Windows Forms message loop serves every test: they run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
