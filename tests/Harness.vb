' Starts the program's forms on a fresh folder, as Sub Main does, and cleans up after.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public MustInherit Class Harness
    Implements IDisposable

    Protected ReadOnly Dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "tortetix-" & Guid.NewGuid().ToString("N"))

    Protected Sub New()
        IO.Directory.CreateDirectory(Dir)
    End Sub

    Protected Sub Start()
        _MyPass = Dir
        _RunSts = False
        _Start()
        _FormMain.Show()
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each F As Form In {_FormFold, _FormCfg, _FormMain}
            If F IsNot Nothing Then F.Dispose()
        Next
        Assert.False(IO.File.Exists(IO.Path.Combine(Dir, "TorteTix.log")), "logged: " & If(IO.File.Exists(IO.Path.Combine(Dir, "TorteTix.log")), IO.File.ReadAllText(IO.Path.Combine(Dir, "TorteTix.log")), ""))
        IO.Directory.Delete(Dir, True)
    End Sub
End Class
