// The tests run one at a time: they drive Windows Forms and GDI+, and share the registry and the sample files, which
// Mono's Windows Forms and these stores do not take from two threads at once.
[assembly: Xunit.CollectionBehavior(DisableTestParallelization = true)]
