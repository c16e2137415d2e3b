Imports Xunit

' Windows Forms under Mono wants one UI thread at a time: the tests run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
