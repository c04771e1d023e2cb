extern alias r004;
// TEMPORARY: the names whose classes in 007 are not in 007's build yet (Steps 6b, 7a, 7b, 10).
// Each line is replaced by the class named beside it once that class builds; nothing here is meant to stay.
global using c1 = ExpandablePanel;     // App.Benchmark.BenchmarkForm
global using f3 = ExpandablePanel;     // SyncForm
global using fc = r004::SelectTweaker;                             // Presets.DefaultOptions
global using f0 = r004::SelectTweaker;                             // DefragModeSelection
