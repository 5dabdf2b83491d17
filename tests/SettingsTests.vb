''' <summary>
''' Checks that options set in _FormCfg are written to TorteTix.ini and read back after Restart, and
''' that the timer interval, _Prg and the main window's position follow them. Tests either show the
''' dialog and pump before changing controls, or set control properties directly. They then assert
''' on the dialog controls and on shared state such as _IntTim and _FormMain.
''' </summary>
Public Class SettingsTests
    Inherits Harness

    <Fact>
    Public Sub SettingsSurviveRestart()
        Start()
        ' On a fresh start the defaults are an interval of 5 and the _RB_Main_RT placement.
        Assert.Equal(5, _IntTim)
        Assert.True(_FormCfg._RB_Main_RT.Checked)
        With _FormCfg
            .Show()
            Pump(50)
            ' Every option is moved away from its default, so each read-back after Restart shows a
            ' stored value and not a default one.
            ._UD_Time.Value = 9
            ._RB_Feed_Prv.PerformClick()
            ._RB_Size_Full.PerformClick()
            ._RB_Main_CM.PerformClick()
            ._ChkB_MainTop.Checked = True
            ._ChkB_RunStart.Checked = True
            ._ChkB_Tile.Checked = True
            ._ChkB_Cont.Checked = False
            ._TB_Pass.Text = "skip"
            ._B_Close.PerformClick()
        End With
        ' The settings file must already exist right after the dialog is closed.
        Assert.True(IO.File.Exists(IO.Path.Combine(Dir, "TorteTix.ini")))

        Restart()
        _FormCfg._SetVal()
        With _FormCfg
            Assert.Equal(9D, ._UD_Time.Value)
            Assert.True(._RB_Feed_Prv.Checked)
            Assert.False(._RB_Feed_Nxt.Checked)
            Assert.True(._RB_Size_Full.Checked)
            Assert.True(._RB_Main_CM.Checked)
            Assert.True(._ChkB_MainTop.Checked)
            Assert.True(._ChkB_RunStart.Checked)
            Assert.True(._ChkB_Tile.Checked)
            Assert.False(._ChkB_Cont.Checked)
            Assert.Equal("skip", ._TB_Pass.Text)
        End With
        ' The restored interval reaches both _IntTim and the maximum of _Prg.
        Assert.Equal(9, _IntTim)
        Assert.Equal(9, _FormMain._Prg.Maximum)
        Assert.True(_FormMain.TopMost)
        Dim Area As Rectangle = Screen.PrimaryScreen.WorkingArea
        ' _RB_Main_CM centres the window by taking half the spare working area on each axis; for
        ' example, a 1920x1040 area at the origin and a 400x300 window give (760,370).
        Assert.Equal(New Point(Area.Left + (Area.Width - _FormMain.Width) \ 2, Area.Top + (Area.Height - _FormMain.Height) \ 2), _FormMain.Location)
    End Sub

    <Fact>
    Public Sub RestartResumesThePictureAndStartsTheShow()
        List("L", Folder("A", "a1.png"), Folder("B", "b1.png", "b2.png"))
        Start("L")
        ' The show does not run after a plain start, so a running show after Restart comes from
        ' _ChkB_RunStart.
        Assert.False(_RunSts)
        _FormCfg._ChkB_RunStart.Checked = True
        _FormMain._LB_Dir.SelectedIndex = 1
        _FormMain._LB_File.SelectedIndex = 1
        ' Leaving through _B_Exit is what saves the selection of B/b2.png along with the
        ' run-on-start option.
        _FormMain._B_Exit.PerformClick()

        Restart()
        Assert.Equal("B/b2.png", Shown())
        Assert.True(_RunSts)
    End Sub

    <Fact>
    Public Sub MainWindowGoesToTheCheckedCorner()
        Start()
        Dim Area As Rectangle = Screen.PrimaryScreen.WorkingArea
        _FormCfg._RB_Main_LT.Checked = True
        ' _Loc_Main applies the corner that is currently checked, and each expected position keeps
        ' the window flush inside the working area.
        _Loc_Main()
        Assert.Equal(Area.Location, _FormMain.Location)
        _FormCfg._RB_Main_RB.Checked = True
        _Loc_Main()
        Assert.Equal(New Point(Area.Right - _FormMain.Width, Area.Bottom - _FormMain.Height), _FormMain.Location)
        _FormCfg._RB_Main_LB.Checked = True
        _Loc_Main()
        Assert.Equal(New Point(Area.Left, Area.Bottom - _FormMain.Height), _FormMain.Location)
    End Sub

    <Fact>
    Public Sub TimerFieldTypedOrSteppedReachesTimerAndBar()
        Start()
        _FormCfg.Show()
        Pump(50)
        ' Typed text reaches _IntTim and _Prg straight away, without leaving the field, and
        ' UpButton adds one, taking 12 to 13.
        _FormCfg._UD_Time.Text = "12"
        Assert.Equal(12, _IntTim)
        Assert.Equal(12, _FormMain._Prg.Maximum)
        _FormCfg._UD_Time.UpButton()
        Assert.Equal(13, _IntTim)
        Assert.Equal(13, _FormMain._Prg.Maximum)
    End Sub
End Class
