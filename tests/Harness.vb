' Starts the program's forms on a fresh folder as Sub Main does, and closes them after.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public MustInherit Class Harness
    Implements IDisposable

    Protected ReadOnly Dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "tortetix-" & Guid.NewGuid().ToString("N"))

    Protected Sub New()
        IO.Directory.CreateDirectory(Dir)
    End Sub

    ''' <summary>
    ''' Module state as a fresh process has it, then _Start and the main window shown.
    ''' </summary>
    Protected Sub Start(Optional ByVal Mst As String = "")
        _MyPass = Dir
        _SelMst = Mst : _NGFile = "" : _SelFile = ""
        _RunSts = False : _StartRun = False : _RqStretch = False : _RqTile = False : _MainTop = False
        _CurDirPos = 0 : _CurFilePos = 0 : _SplitPos = 0
        _Start()
        _FormMain.Show()
        Pump(100)
    End Sub

    Protected Sub Restart()
        Close()
        Start()
    End Sub

    Protected Shared Sub Pump(ByVal Ms As Integer)
        Dim Until As Date = Now.AddMilliseconds(Ms)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop While Now < Until
    End Sub

    ''' <summary>
    ''' A folder under the test folder holding the named files; pictures are real images.
    ''' </summary>
    Protected Function Folder(ByVal Name As String, ParamArray Files() As String) As String
        Dim Path As String = IO.Path.Combine(Dir, Name)
        IO.Directory.CreateDirectory(Path)
        For Each File As String In Files
            If File.EndsWith(".txt") Then
                IO.File.WriteAllText(IO.Path.Combine(Path, File), "")
            Else
                Using Pic As New Bitmap(30 + File.Length, 20)
                    Pic.Save(IO.Path.Combine(Path, File))
                End Using
            End If
        Next
        Return Path
    End Function

    ''' <summary>
    ''' A folder list named Name of the given folders, selected as a saved setting would.
    ''' </summary>
    Protected Sub List(ByVal Name As String, ParamArray Dirs() As String)
        IO.File.WriteAllLines(IO.Path.Combine(Dir, "TorteTix_List_" & Name & ".txt"), Dirs)
    End Sub

    Protected Shared Function Shown() As String
        Return _FormMain._LB_Dir.Text & "/" & _FormMain._LB_File.Text
    End Function

    Private Sub Close()
        If _FormMain IsNot Nothing AndAlso Not _FormMain.IsDisposed Then _FormMain.Close()
        _FormCfg.Dispose()
        _FormFold.Dispose()
        Pump(50)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Close()
        Dim Log As String = IO.Path.Combine(Dir, "TorteTix.log")
        Dim Logged As String = If(IO.File.Exists(Log), IO.File.ReadAllText(Log), "")
        IO.Directory.Delete(Dir, True)
        Assert.True(Logged = "", Logged)
    End Sub
End Class
