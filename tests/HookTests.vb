''' <summary>
''' Drives FormMain with real X input from xdotool and checks which picture ends up shown. Each
''' picture test builds two folders, starts on that list, selects the first folder and puts the
''' pointer over the window's centre, because keys are handled only while the pointer is there.
''' Every input is followed by a pump so the form processes the resulting messages before the
''' assertions run. The tray test starts its own window manager and kills it in Finally, and the
''' delete test removes its file from the user's trash afterwards.
''' </summary>
Public Class HookTests
    Inherits Harness

    ''' <summary>
    ''' Real pointer, key and wheel input through the X server, as a user gives it.
    ''' </summary>
    Private Shared Sub XInput(ByVal Args As String)
        ' Waiting for xdotool to exit makes sure the input has reached the server before the pump
        ' lets the form handle it.
        Process.Start("xdotool", Args).WaitForExit()
        Pump(300)
    End Sub

    Private Shared Sub PointerOverWindow()
        ' The centre is the window's location plus half its size, using integer division; for
        ' example, a 400x300 window at (100,50) gives (300,200).
        Dim Centre As Point = _FormMain.Bounds.Location + New Size(_FormMain.Width \ 2, _FormMain.Height \ 2)
        XInput("mousemove " & Centre.X & " " & Centre.Y)
    End Sub

    Private Sub StartWithPictures()
        List("L", Folder("A", "a1.png", "a2.png"), Folder("B", "b1.png"))
        Start("L")
        ' Selecting folder A shows a1.png, which is the starting point every assertion below
        ' counts from.
        _FormMain._LB_Dir.SelectedIndex = 0
        PointerOverWindow()
    End Sub

    <Fact>
    Public Sub KeysAndWheelOverTheWindowDriveThePictures()
        StartWithPictures()
        ' Down steps forward across the folder boundary, from a2 to b1, and Up steps back again.
        XInput("key Down")
        Assert.Equal("A/a2.png", Shown())
        XInput("key Down")
        Assert.Equal("B/b1.png", Shown())
        XInput("key Up")
        Assert.Equal("A/a2.png", Shown())
        ' Wheel button 4 steps back and button 5 steps forward.
        XInput("click 4")
        Assert.Equal("A/a1.png", Shown())
        XInput("click 5")
        Assert.Equal("A/a2.png", Shown())
        ' Space toggles the show on and then off.
        XInput("key space")
        Assert.True(_RunSts)
        XInput("key space")
        Assert.False(_RunSts)
    End Sub

    <Fact>
    Public Sub KeyIsHandledOnlyWithThePointerOverTheWindow()
        StartWithPictures()
        ' A WM_KEYDOWN (&H100) for the Down key, addressed to the file list, is handed straight to
        ' the filter rather than typed.
        Dim Down As Message = Message.Create(_FormMain._LB_File.Handle, &H100, New IntPtr(Keys.Down), IntPtr.Zero)
        ' A return of True means the filter takes the message for itself.
        Assert.True(_FormMain._KMH.PreFilterMessage(Down))
        ' This puts the pointer 20 pixels beyond the window's bottom-right corner, which is
        ' outside it.
        XInput("mousemove " & (_FormMain.Right + 20) & " " & (_FormMain.Bottom + 20))
        Assert.False(_OnMain)
        Assert.False(_FormMain._KMH.PreFilterMessage(Down))
        Assert.Equal("A/a1.png", Shown())
    End Sub

    <Fact>
    Public Sub HookResetLeavesTheHookWorking()
        StartWithPictures()
        ' After the reset menu item runs, real key input must still step from a1 to a2.
        _FormMain._MI_Reset.PerformClick()
        XInput("key Down")
        Assert.Equal("A/a2.png", Shown())
    End Sub

    <Fact>
    Public Sub MinimisedWindowLivesInTheTrayUntilClicked()
        ' Minimising takes a window manager.
        Dim WindowManager As Process = Process.Start("openbox")
        Try
            Pump(500)
            Start()
            _FormMain.WindowState = FormWindowState.Minimized
            Pump(300)
            ' Minimising shows _NI with an icon and takes the window off the taskbar.
            Assert.True(_FormMain._NI.Visible)
            Assert.NotNull(_FormMain._NI.Icon)
            Assert.False(_FormMain.ShowInTaskbar)
            ' A left click on the icon, as the tray hands it to FormMain.
            GetType(FormMain).GetMethod("_NI_MouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                Invoke(_FormMain, {_FormMain._NI, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)})
            Pump(300)
            ' The click undoes all three changes: the state returns to Normal, _NI is hidden and
            ' the taskbar entry comes back.
            Assert.Equal(FormWindowState.Normal, _FormMain.WindowState)
            Assert.False(_FormMain._NI.Visible)
            Assert.True(_FormMain.ShowInTaskbar)
        Finally
            ' It is killed in Finally so that a failed assertion does not leave the window manager
            ' running for later tests.
            WindowManager.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub DeleteSendsTheShownPictureToTheTrash()
        StartWithPictures()
        ' The path is read before the key press, since afterwards the file is gone.
        Dim Pic As String = _SelFile
        XInput("key Delete")
        Assert.False(IO.File.Exists(Pic))
        ' The wildcard also matches older trashed copies of a1 with suffixed names, so the most
        ' recently written one is taken. Deleting it keeps the trash from growing from run to run.
        Dim Trashed As String = IO.Directory.GetFiles(IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), ".local/share/Trash/files"), "a1*.png").
            OrderBy(Function(F) IO.File.GetLastWriteTime(F)).Last()
        IO.File.Delete(Trashed)
    End Sub
End Class
