Imports Xunit

' WinForms under Mono is not safe when forms are created on several threads at once, so the test
' classes run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
