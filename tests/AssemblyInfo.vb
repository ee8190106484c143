' Mono's WinForms crashes (SIGSEGV) when two test threads create windows at once, as the edit-row
' tests and the controller tests (pages, message boxes) do; so the test collections run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
