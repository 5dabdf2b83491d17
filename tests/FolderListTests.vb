''' <summary>
''' xUnit tests on the Harness's fresh folder check several things. Folder lists made and deleted in
''' the folder dialog must end up as list files. A list picked through the settings dialog must
''' reach the ini and the main window. Picture lists must filter and sort, and steps must wrap
''' across folders.
''' </summary>
Public Class FolderListTests
    Inherits Harness

    Private Function ListLines(ByVal Name As String) As String()
        Return IO.File.ReadAllLines(IO.Path.Combine(Dir, "TorteTix_List_" & Name & ".txt"))
    End Function

    <Fact>
    Public Sub ListMadeThroughTheDialogLeavesItsFiles()
        Dim A As String = Folder("A")
        Dim B As String = Folder("B")
        List("Old", A)
        Start()
        With _FormFold
            ._MakeForm()
            .Show()
            Pump(50)
            ' Only Old has a list file at start, so it is the only list offered.
            Assert.Equal({"Old"}, ._LB_Master.Items.Cast(Of String)())
            ._TB_Mst.Text = "Photos"
            ._B_AddM.PerformClick()
            ._TV.OzSelectedDirectory = A
            Assert.Equal(A, ._TV.OzSelectedDirectory)
            ._B_AddL.PerformClick()
            ._TV.OzSelectedDirectory = B
            ._B_AddL.PerformClick()
            ' Each added folder is written to the list file at once, as its full path.
            Assert.Equal({A, B}, ListLines("Photos"))
            ._LB_Dir.SelectedIndex = 0
            ._B_DelL.PerformClick()
            ._LB_Master.SelectedItem = "Old"
            ._B_DelM.PerformClick()
            ' With the selection emptied, a typed name is still taken up.
            ._TB_Mst.Text = "Next"
            ' Typed after the deletion, Next becomes _SelMst but gets no list file, as the last
            ' assertion shows.
            Assert.Equal("Next", _SelMst)
            ._MakeForm()
            Assert.Equal({"Photos"}, ._LB_Master.Items.Cast(Of String)())
        End With
        Assert.Equal({B}, ListLines("Photos"))
        ' Old's file went with its name, so Photos is the only list file left.
        Assert.Equal({"TorteTix_List_Photos.txt"}, IO.Directory.GetFiles(Dir, "TorteTix_List_*").Select(AddressOf IO.Path.GetFileName))
    End Sub

    ''' <summary>
    ''' Runs Action once, Ms from now, from the message loop of whichever dialog is open then.
    ''' </summary>
    Private Shared Sub Later(ByVal Ms As Integer, ByVal Action As Action)
        ' A WinForms timer ticks on the UI thread through whichever message loop is running, so
        ' the nested calls reach each dialog as it opens.
        Dim Tim As New Timer With {.Interval = Ms}
        AddHandler Tim.Tick, Sub()
                                 Tim.Stop()
                                 Action()
                             End Sub
        Tim.Start()
    End Sub

    <Fact>
    Public Sub ClosingTheDialogsShowsThePickedListInTheMainWindow()
        List("Trips", Folder("Rome", "r.png"), Folder("Oslo"))
        List("Other", Folder("Elsewhere"))
        Start()
        ' 300 ms in, the folder dialog is opened from the settings dialog; 300 ms later Trips is
        ' picked and OK clicked, and then the settings dialog is closed.
        Later(300, Sub()
                       Later(300, Sub()
                                      _FormFold._LB_Master.SelectedItem = "Trips"
                                      _FormFold._B_OK.PerformClick()
                                      Later(300, Sub() _FormCfg._B_Close.PerformClick())
                                  End Sub)
                       _FormCfg._B_FoldList.PerformClick()
                   End Sub)
        ' Should the settings dialog stay disabled, this ends it all the same.
        Later(5000, Sub() _FormCfg.DialogResult = DialogResult.Cancel)
        _FormMain._B_Opt.PerformClick()
        Assert.True(_FormMain.Enabled)
        ' Picking the list saves it to the ini as well as showing it.
        Assert.Contains("SelMst=Trips", IO.File.ReadAllLines(IO.Path.Combine(Dir, "TorteTix.ini")))
        ' The main window lists folder names, not paths.
        Assert.Equal({"Rome", "Oslo"}, _FormMain._LB_Dir.Items.Cast(Of String)())
        Assert.Equal("Trips", _FormCfg._B_FoldList.Text)
        _FormMain._LB_Dir.SelectedIndex = 0
        Assert.Equal("Rome/r.png", Shown())
    End Sub

    <Fact>
    Public Sub PictureListKeepsPicturesLessTheExcluded()
        Dim Pics As String = Folder("Pics", "b.JPG", "a.png", "c_skip.gif", "d.Bmp", "e.jpeg", "notes.txt")
        Start()
        _NGFile = "skip"
        _Make_Files(Pics)
        ' b.JPG and d.Bmp pass despite their case, while c_skip.gif and notes.txt do not; the rest
        ' sort by name.
        Assert.Equal({"a.png", "b.JPG", "d.Bmp", "e.jpeg"}, _FormMain._LB_File.Items.Cast(Of String)())
        Assert.Equal(IO.Path.Combine(Pics, "a.png"), _WorkFile(0))
        Assert.Equal(0, _FormMain._LB_File.SelectedIndex)
        Assert.Equal(IO.Path.Combine(Pics, "a.png"), _SelFile)
        ' A folder without pictures empties both lists.
        _Make_Files(Folder("Empty", "readme.txt"))
        Assert.Empty(_WorkFile)
        Assert.Equal(0, _FormMain._LB_File.Items.Count)
    End Sub

    <Fact>
    Public Sub StepsWrapRoundTheFolders()
        List("L", Folder("A", "a1.png", "a2.png"), Folder("B", "b1.png", "b2.png"))
        Start("L")
        _FormMain._LB_Dir.SelectedIndex = 1
        _FormMain._LB_File.SelectedIndex = 1
        ' From B's last picture, the next step wraps to A's first, and a step back returns to B's
        ' last.
        _FormMain._LBDn()
        Assert.Equal("A/a1.png", Shown())
        _FormMain._LBUp()
        Assert.Equal("B/b2.png", Shown())
        _FormMain._LBUp()
        Assert.Equal("B/b1.png", Shown())
    End Sub
End Class
