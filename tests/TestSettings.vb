' The program keeps its state in global modules (App, Cartography.App) and WinForms runs on one
' thread under Mono: the tests run one at a time.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>
