' The tests run one at a time: many of them drive Windows Forms and the ArcMap stand-in, and share the registry, the
' toolbox folders and the message queue, which Mono's Windows Forms and these stores do not take from two threads at once.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>
