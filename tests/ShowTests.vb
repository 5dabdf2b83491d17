''' <summary>
''' Checks the slide show against the wallpaper values under the current user's Control
''' Panel\Desktop key, the status texts, the stepping timer, the run button and the clean-up on
''' exit. Wallpaper reads a single value from that key. SecondsToNextPicture measures the time
''' between picture changes by pumping until Shown() differs, so timing assertions allow a range
''' instead of an exact figure.
''' </summary>
Public Class ShowTests
    Inherits Harness

    Private Const Desktop As String = "HKEY_CURRENT_USER\Control Panel\Desktop"

    Private Shared Function Wallpaper(ByVal Name As String) As String
        Return CStr(Microsoft.Win32.Registry.GetValue(Desktop, Name, Nothing))
    End Function

    ''' <summary>
    ''' Pumps until the shown picture changes, and tells how many seconds that took.
    ''' </summary>
    Private Shared Function SecondsToNextPicture() As Double
        Dim Before As String = Shown()
        Dim Since As Date = Now
        ' Giving up after 10 seconds turns a stalled show into a failed assertion instead of a
        ' hang, because the returned 10 falls outside every tested range.
        Do While Shown() = Before AndAlso (Now - Since).TotalSeconds < 10
            Pump(20)
        Loop
        Return (Now - Since).TotalSeconds
    End Function

    <Fact>
    Public Sub PickedPictureBecomesTheWallpaper()
        Dim Pics As String = Folder("P", "one.png", "three.png")
        List("L", Pics)
        Start("L")
        _FormMain._LB_Dir.SelectedIndex = 0
        _FormMain._LB_File.SelectedIndex = 1
        ' Selecting file index 1 makes three.png the wallpaper, with style and tile both at 0.
        Assert.Equal(IO.Path.Combine(Pics, "three.png"), Wallpaper("Wallpaper"))
        Assert.Equal("0", Wallpaper("WallpaperStyle"))
        Assert.Equal("0", Wallpaper("TileWallpaper"))
        ' Before full size, _Sts1 and _Sts2 agree, and _Sts3 gives the position over the count,
        ' here the 2nd of 2.
        Assert.Equal("39 x 20", _FormMain._Sts1.Text)
        Assert.Equal("39 x 20", _FormMain._Sts2.Text)
        Assert.Equal("2 / 2", _FormMain._Sts3.Text)

        _FormCfg.Show()
        Pump(50)
        _FormCfg._ChkB_Tile.Checked = True
        _FormCfg._RB_Size_Full.PerformClick()
        Dim Screen As Size = Windows.Forms.Screen.PrimaryScreen.Bounds.Size
        ' Tile together with full size changes the style to 2 and the tile value to 1. _Sts2 now
        ' shows the screen size while _Sts1 keeps its earlier text.
        Assert.Equal("2", Wallpaper("WallpaperStyle"))
        Assert.Equal("1", Wallpaper("TileWallpaper"))
        Assert.Equal("39 x 20", _FormMain._Sts1.Text)
        Assert.Equal(Screen.Width & " x " & Screen.Height, _FormMain._Sts2.Text)
    End Sub

    <Fact>
    Public Sub ShowStepsOnePictureEachInterval()
        List("L", Folder("A", "a1.png", "a2.png"), Folder("B", "b1.png"))
        Start("L")
        ' With an interval of 1, each step takes about a second, and the range of 0.9 to 3 allows
        ' for timer and pump lag.
        _FormCfg._UD_Time.Value = 1
        _FormMain._B_Run.PerformClick()
        ' Starting the show leaves a1 showing, and the steps then move forward into the next
        ' folder.
        Assert.Equal("A/a1.png", Shown())
        Assert.InRange(SecondsToNextPicture(), 0.9, 3)
        Assert.Equal("A/a2.png", Shown())
        Assert.InRange(SecondsToNextPicture(), 0.9, 3)
        Assert.Equal("B/b1.png", Shown())
        ' Just after a change, the value of _Prg is at most the one-second interval.
        Assert.True(_FormMain._Prg.Value <= 1)

        ' Checking _RB_Feed_Prv while the show is running reverses the direction, from b1 back to
        ' a2.
        _FormCfg._RB_Feed_Prv.Checked = True
        Assert.InRange(SecondsToNextPicture(), 0.9, 3)
        Assert.Equal("A/a2.png", Shown())
    End Sub

    <Fact>
    Public Sub RunButtonStartsStopsAndStartsAgain()
        List("L", Folder("A", "a1.png"))
        Start("L")
        ' Five clicks alternate between running and stopped, starting from the stopped state.
        Dim States() As Boolean = {True, False, True, False, True}
        For I As Integer = 0 To States.Length - 1
            ' Opened while stopped, the context menu leaves 停止 disabled; while running, 開始.
            If I Mod 3 = 0 Then
                _FormMain._CMS.Show(_FormMain, Point.Empty)
                _FormMain._CMS.Close()
            End If
            _FormMain._B_Run.PerformClick()
            Assert.Equal(States(I), _RunSts)
            Assert.Equal(States(I), _FormMain._Tim.Enabled)
            Assert.Equal(If(States(I), "止", "始"), _FormMain._B_Run.Text)
        Next
    End Sub

    <Fact>
    Public Sub ExitWritesSettingsAndPutsTheWallpaperBack()
        ' Known values are written first so that the restore on exit can be told apart from
        ' anything the program sets.
        Microsoft.Win32.Registry.SetValue(Desktop, "Wallpaper", "/before.png")
        Microsoft.Win32.Registry.SetValue(Desktop, "WallpaperStyle", "10")
        Microsoft.Win32.Registry.SetValue(Desktop, "TileWallpaper", "0")
        List("L", Folder("A", "a1.png"))
        Start("L")
        _FormCfg._ChkB_Tile.Checked = True
        _FormMain._LB_Dir.SelectedIndex = 0
        ' With tile on, selecting the folder changes the tile value to 1, which proves the values
        ' were really changed before exit.
        Assert.Equal("1", Wallpaper("TileWallpaper"))
        _FormMain._B_Exit.PerformClick()
        Assert.True(_FormMain.IsDisposed)
        Assert.Equal("/before.png", Wallpaper("Wallpaper"))
        Assert.Equal("10", Wallpaper("WallpaperStyle"))
        Assert.Equal("0", Wallpaper("TileWallpaper"))
        ' The settings file records the selected list L as SelMst=L.
        Assert.Contains("SelMst=L", IO.File.ReadAllLines(IO.Path.Combine(Dir, "TorteTix.ini")))
    End Sub
End Class
