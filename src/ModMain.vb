''' <summary>
''' Holds the state that FormMain, FormCfg and FormFold share, along with the work they call on:
''' start-up, settings kept in TorteTix.ini, named folder lists, a folder's picture list, and the
''' desktop wallpaper. Main stores the exe's folder in _MyPass before _Start runs, and every file
''' path here is built from it. _Start makes the forms before reading the ini, because _Read_Ini
''' writes straight into their controls. Each public routine catches its own exceptions and appends
''' them to TorteTix.log through _LogOut, so a failure ends only that routine.
''' </summary>
Module ModMain

#Region "共有変数"
    Public _FormMain As FormMain
    Public _FormCfg As FormCfg
    Public _FormFold As FormFold

    ' The exe's folder: TorteTix.ini, the list files and TorteTix.log live here.
    Public _MyPass As String = ""
    ''' <summary>
    ''' Name of the chosen folder list. _ListFile turns it into TorteTix_List_&lt;name&gt;.txt, and
    ''' while it is empty _ReadDirList reads no list.
    ''' </summary>
    Public _SelMst As String = ""

    ' Full paths: the listed folders, the shown folder's pictures, and the pictures of the
    ' folder across the shown one's end.
    Public _WorkDir As New List(Of String)
    Public _WorkFile As New List(Of String)
    Public _WorkFile2 As New List(Of String)
    Public _SelDir As String = ""
    Public _SelFile As String = ""
    Public _NxtFile As String = ""
    ' 1-based positions in _LB_Dir and _LB_File.
    Public _CurDirPos As Integer
    Public _CurFilePos As Integer

    ''' <summary>
    ''' While _RunSts is True, _RunClick stops the show instead of starting it. _StartCont makes
    ''' _Start select the saved folder and picture again.
    ''' </summary>
    Public _RunSts As Boolean
    Public _StartRun As Boolean
    Public _StartCont As Boolean
    ''' <summary>
    ''' _RqStretch and _RqTile set the wallpaper style and tiling that _SetImage writes; _RqStretch
    ''' also decides which size it reports as shown.
    ''' </summary>
    Public _RqTile As Boolean
    Public _RqStretch As Boolean
    Public _MainTop As Boolean
    Public _NoChk As Boolean
    Public _NoSkip As Boolean
    Public _OnMain As Boolean
    Public _KeyUp As Boolean
    Public _KeyDn As Boolean

    ' Seconds between pictures, and the seconds counted since the last one.
    Public _IntTim As Integer = 5
    Public _ErpTtl As Double
    ' Pictures whose name contains this text are left out.
    Public _NGFile As String = ""

    Public _MainRect As Rectangle
    ''' <summary>
    ''' Saved window sizes and places, written back to the ini. A _SplitPos of 0, as with no ini,
    ''' leaves the designer's splitter distance.
    ''' </summary>
    Public _MainW As Integer
    Public _MainH As Integer
    Public _SplitPos As Integer
    Public _CfgLoc As Point
    Public _FoldLoc As Point

    ' The wallpaper that was there at start, put back at exit.
    Public _OrgWP As String = ""
    Public _OrgStyl As String = ""
    Public _OrgTile As String = ""

    Public Const WM_WINDOWPOSCHANGING As Integer = &H46
    Public Const HWND_TOPMOST As Integer = -1
    Public Const HWND_NOTOPMOST As Integer = -2

    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential)> _
    Public Structure WINDOWPOS
        Public hwnd As IntPtr
        Public hwndInsertAfter As IntPtr
        Public x As Integer
        Public y As Integer
        Public cx As Integer
        Public cy As Integer
        Public flags As Integer
    End Structure

    Private Const SPI_SETDESKWALLPAPER As Integer = 20
    Private Const SPIF_UPDATEINIFILE As Integer = 1
    Private Const SPIF_SENDWININICHANGE As Integer = 2
    Private Const DesktopKey As String = "Control Panel\Desktop"
#End Region

#Region "起動"
    <STAThread()> _
    Public Sub Main()
        ' Errors that reach Main from start-up or from Application.Run are logged rather than
        ' shown.
        Try
            _MyPass = Application.StartupPath
            Call _Start()
            Application.Run(_FormMain)
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Makes the forms and gives them the settings, the folder list and the last place.
    ''' </summary>
    Public Sub _Start()
        ' FormCfg's designer raises _UD_Time.ValueChanged, whose handler needs _FormMain.
        _FormMain = New FormMain
        _FormCfg = New FormCfg
        _FormFold = New FormFold

        ' The ini is read first because it sets _SelMst, which _ReadDirList needs to pick the list
        ' file, and the size and split used below.
        Call _Read_Ini()
        Call _Read_OrgWallpaper()
        Call _ReadDirList()

        ' The designer's AutoScaleBaseSize was taken with Windows' font; scaled by another
        ' font at Load, the window would outgrow its spot and its saved size at each start.
        _FormMain.AutoScale = False
        _FormMain.Size = New Size(_MainW, _MainH)
        If _SplitPos > 0 Then _FormMain._SC1.SplitterDistance = _SplitPos
        ' Placing comes after sizing because _Loc_Main works from the form's final width and
        ' height.
        Call _Loc_Main()

        If _StartCont Then
            ' Selecting the folder selects its first picture, so the saved one is kept aside.
            Dim FilePos As Integer = _CurFilePos
            ' Saved positions are 1-based and checked against the lists, so a stale CurDirPos of 5
            ' with only 3 folders selects nothing.
            If _CurDirPos >= 1 AndAlso _CurDirPos <= _FormMain._LB_Dir.Items.Count Then _FormMain._LB_Dir.SelectedIndex = _CurDirPos - 1
            If FilePos >= 1 AndAlso FilePos <= _FormMain._LB_File.Items.Count Then _FormMain._LB_File.SelectedIndex = FilePos - 1
        End If
    End Sub
#End Region

#Region "Ini"
    Public Sub _Read_Ini()
        Try
            Dim IniFile As String = IO.Path.Combine(_MyPass, "TorteTix.ini")
            ' Without an ini, every setting keeps its default.
            If Not IO.File.Exists(IniFile) Then Exit Sub

            Dim Ini As New Dictionary(Of String, String)
            For Each CurLine As String In IO.File.ReadAllLines(IniFile)
                Dim Pos As Integer = CurLine.IndexOf("="c)
                ' Splits at the first '=', so a value may itself hold '=' (NGFile=a=b gives a=b).
                ' Lines without '=', or starting with it, are skipped, and a later duplicate key
                ' wins.
                If Pos > 0 Then Ini(CurLine.Substring(0, Pos)) = CurLine.Substring(Pos + 1)
            Next

            ' FormCfg._SetVal reads the timer back from the progress bar's Maximum.
            _IntTim = CInt(Ini("IntTim"))
            _FormMain._Prg.Maximum = _IntTim
            _FormCfg._RB_Feed_Nxt.Checked = CBool(Ini("FeedNxt"))
            _FormCfg._RB_Feed_Prv.Checked = Not _FormCfg._RB_Feed_Nxt.Checked
            _RqStretch = CBool(Ini("RqStretch"))
            _RqTile = CBool(Ini("RqTile"))
            ' MainPos names the radio button to check, so RT checks _RB_Main_RT. An unknown name
            ' finds no control, and the Nothing it casts to throws, ending the read here.
            CType(_FormCfg._GB_MainPos.Controls("_RB_Main_" & Ini("MainPos")), RadioButton).Checked = True
            _MainTop = CBool(Ini("MainTop"))
            Call _SetTopMost()
            _StartCont = CBool(Ini("StartCont"))
            _StartRun = CBool(Ini("StartRun"))
            _NGFile = Ini("NGFile")
            _SelMst = Ini("SelMst")
            _FormCfg._B_FoldList.Text = _SelMst
            _CurDirPos = CInt(Ini("CurDirPos"))
            _CurFilePos = CInt(Ini("CurFilePos"))
            _MainW = CInt(Ini("MainW"))
            _MainH = CInt(Ini("MainH"))
            _SplitPos = CInt(Ini("SplitPos"))
            _CfgLoc = New Point(CInt(Ini("CfgX")), CInt(Ini("CfgY")))
            _FoldLoc = New Point(CInt(Ini("FoldX")), CInt(Ini("FoldY")))
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

    Public Sub _Write_Ini()
        Try
            ' Key names match those _Read_Ini looks up, and Booleans concatenate as True or False,
            ' which CBool reads back.
            Dim Ini As New List(Of String)
            Ini.Add("IntTim=" & _IntTim)
            Ini.Add("FeedNxt=" & _FormCfg._RB_Feed_Nxt.Checked)
            Ini.Add("RqStretch=" & _RqStretch)
            Ini.Add("RqTile=" & _RqTile)
            Ini.Add("MainPos=" & _MainSpot())
            Ini.Add("MainTop=" & _MainTop)
            Ini.Add("StartCont=" & _StartCont)
            Ini.Add("StartRun=" & _StartRun)
            Ini.Add("NGFile=" & _NGFile)
            Ini.Add("SelMst=" & _SelMst)
            Ini.Add("CurDirPos=" & _CurDirPos)
            Ini.Add("CurFilePos=" & _CurFilePos)
            Ini.Add("MainW=" & _MainW)
            Ini.Add("MainH=" & _MainH)
            Ini.Add("SplitPos=" & _SplitPos)
            Ini.Add("CfgX=" & _CfgLoc.X)
            Ini.Add("CfgY=" & _CfgLoc.Y)
            Ini.Add("FoldX=" & _FoldLoc.X)
            Ini.Add("FoldY=" & _FoldLoc.Y)
            ' The whole file is rewritten, so any key not listed here is dropped.
            IO.File.WriteAllLines(IO.Path.Combine(_MyPass, "TorteTix.ini"), Ini)
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "メイン位置"
    ''' <summary>
    ''' The checked _RB_Main_* spot: L, C or R across, then T, M or B down.
    ''' </summary>
    Private Function _MainSpot() As String
        For Each Spot As RadioButton In _FormCfg._GB_MainPos.Controls
            If Spot.Checked Then Return Spot.Name.Substring("_RB_Main_".Length)
        Next
        ' With no spot checked, the form goes to the top right.
        Return "RT"
    End Function

    Public Sub _Loc_Main()
        Try
            Dim Area As Rectangle = Screen.PrimaryScreen.WorkingArea
            Dim Spot As String = _MainSpot()
            ' Each letter's index (0, 1 or 2) times the free space, halved, gives the near edge,
            ' middle or far edge. A 400-wide form in a 1920-wide area at left 0 gets x = 0 for L,
            ' 1520*1\2 = 760 for C and 1520 for R.
            _FormMain.Location = New Point(Area.Left + (Area.Width - _FormMain.Width) * "LCR".IndexOf(Spot(0)) \ 2,
                                           Area.Top + (Area.Height - _FormMain.Height) * "TMB".IndexOf(Spot(1)) \ 2)
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

    Public Sub _SetTopMost()
        Try
            _FormMain.TopMost = _MainTop
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "フォルダリスト"
    Private Function _ListFile(ByVal MstName As String) As String
        ' Trips gives TorteTix_List_Trips.txt in the exe's folder; _WrtMaster relies on this
        ' 14-character prefix.
        Return IO.Path.Combine(_MyPass, "TorteTix_List_" & MstName & ".txt")
    End Function

    Public Sub _ReadDirList()
        Try
            ' Everything is cleared first, so with no list chosen or no list file the windows come
            ' up empty.
            _WorkDir.Clear()
            _WorkFile.Clear()
            _FormFold._LB_Dir.Items.Clear()
            _FormMain._LB_Dir.Items.Clear()
            _FormMain._LB_File.Items.Clear()
            If _SelMst = "" OrElse Not IO.File.Exists(_ListFile(_SelMst)) Then Exit Sub

            For Each CurDir As String In IO.File.ReadAllLines(_ListFile(_SelMst))
                ' Blank lines are skipped in all three lists alike, so they keep the same indexes.
                ' _WorkDir and _FormFold._LB_Dir hold full paths; the main window shows only the
                ' last folder name, with TrimEnd keeping a trailing separator from hiding it.
                If CurDir <> "" Then
                    _WorkDir.Add(CurDir)
                    _FormFold._LB_Dir.Items.Add(CurDir)
                    _FormMain._LB_Dir.Items.Add(IO.Path.GetFileName(CurDir.TrimEnd(IO.Path.DirectorySeparatorChar)))
                End If
            Next
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

    Public Sub _WrtDirList()
        Try
            ' The dialog's _LB_Dir, not _WorkDir, decides what is saved.
            IO.File.WriteAllLines(_ListFile(_SelMst), _FormFold._LB_Dir.Items.Cast(Of String)())
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Every name in _LB_Master gets its list file, and the files of names no longer listed go.
    ''' </summary>
    Public Sub _WrtMaster()
        Try
            For Each CurFile As String In IO.Directory.GetFiles(_MyPass, "TorteTix_List_*.txt")
                ' Substring(14) strips TorteTix_List_, so TorteTix_List_Trips.txt stands for
                ' Trips. The match against the listed names is case-sensitive.
                If Not _FormFold._LB_Master.Items.Contains(IO.Path.GetFileNameWithoutExtension(CurFile).Substring(14)) Then IO.File.Delete(CurFile)
            Next
            For Each CurName As String In _FormFold._LB_Master.Items
                ' Names new to the list get an empty file; existing files keep their folders.
                If Not IO.File.Exists(_ListFile(CurName)) Then IO.File.WriteAllText(_ListFile(CurName), "")
            Next
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "ファイルリスト"
    ''' <summary>
    ''' The folder's pictures, sorted by name, less those whose name contains _NGFile.
    ''' </summary>
    Private Function _PicFiles(ByVal Dir As String) As List(Of String)
        Dim Pics As New List(Of String)
        For Each CurFile As String In IO.Directory.GetFiles(Dir)
            Dim Name As String = IO.Path.GetFileName(CurFile)
            ' Extensions are lowercased before the check, so b.JPG counts. The _NGFile test is
            ' case-sensitive, and an empty _NGFile excludes nothing.
            If Array.IndexOf({".bmp", ".jpg", ".jpeg", ".gif", ".png"}, IO.Path.GetExtension(Name).ToLower) >= 0 AndAlso
               (_NGFile = "" OrElse Not Name.Contains(_NGFile)) Then Pics.Add(CurFile)
        Next
        Pics.Sort(StringComparer.OrdinalIgnoreCase)
        Return Pics
    End Function

    Public Sub _Make_Files(ByVal Dir As String)
        Try
            ' If the folder can't be read, GetFiles throws before anything changes: the old lists
            ' stay and the error is logged.
            _WorkFile = _PicFiles(Dir)
            ' _LB_File is refilled in _WorkFile's order, so an index in one names the same picture
            ' in the other.
            _FormMain._LB_File.Items.Clear()
            For Each CurFile As String In _WorkFile
                _FormMain._LB_File.Items.Add(IO.Path.GetFileName(CurFile))
            Next
            ' Selecting the first picture shows it.
            If _WorkFile.Count > 0 Then _FormMain._LB_File.SelectedIndex = 0
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

    Public Sub _Make_Files2(ByVal Dir As String)
        Try
            _WorkFile2 = _PicFiles(Dir)
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "壁紙"
    Private Sub _Read_OrgWallpaper()
        Try
            ' CreateSubKey opens the key for writing and makes it if missing; absent values read
            ' as an empty string.
            Using Desktop As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(DesktopKey)
                _OrgWP = CStr(Desktop.GetValue("Wallpaper", ""))
                _OrgStyl = CStr(Desktop.GetValue("WallpaperStyle", ""))
                _OrgTile = CStr(Desktop.GetValue("TileWallpaper", ""))
            End Using
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

    Public Sub _SetWallpaper(ByVal WpPath As String, ByVal Style As String, ByVal Tile As String)
        Try
            Using Desktop As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(DesktopKey)
                ' Style and tiling are written before the wallpaper is set, which is when Windows
                ' applies them.
                Desktop.SetValue("WallpaperStyle", Style)
                Desktop.SetValue("TileWallpaper", Tile)
            End Using
            SystemParametersInfo(SPI_SETDESKWALLPAPER, 0, WpPath, SPIF_UPDATEINIFILE Or SPIF_SENDWININICHANGE)
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Shows _SelFile as the wallpaper, its own and its shown size in the status bar.
    ''' </summary>
    Public Sub _SetImage()
        Try
            If _SelFile = "" Then Exit Sub
            Dim PicSize As Size
            ' Only the size is read. With validation off the image data isn't checked, and both
            ' stream and image are closed before the file becomes the wallpaper.
            Using Pic As New IO.FileStream(_SelFile, IO.FileMode.Open, IO.FileAccess.Read), Img As Image = Image.FromStream(Pic, False, False)
                PicSize = Img.Size
            End Using
            ' Stretched, the picture fills the primary screen, so an 800 x 600 file on a 1920 x
            ' 1080 screen reports 1920 x 1080 as shown; otherwise it reports its own size.
            Dim ShownSize As Size = If(_RqStretch, Screen.PrimaryScreen.Bounds.Size, PicSize)
            _FormMain._Sts1.Text = PicSize.Width & " x " & PicSize.Height
            _FormMain._Sts2.Text = ShownSize.Width & " x " & ShownSize.Height
            ' WallpaperStyle 2 stretches and 0 does not; TileWallpaper 1 tiles.
            Call _SetWallpaper(_SelFile, If(_RqStretch, "2", "0"), If(_RqTile, "1", "0"))
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "スライドショー"
    ''' <summary>
    ''' 始/止: starts the show as menu 開始 does, or stops it as menu 停止 does.
    ''' </summary>
    Public Sub _RunClick()
        Try
            With _FormMain
                If _RunSts Then
                    ._MI_Stop.Enabled = True
                    ._MI_Stop.PerformClick()
                Else
                    ' With no picture picked, the first folder is selected if none is, which
                    ' brings up its first picture; otherwise the shown folder's first picture is
                    ' picked. A selected folder with no pictures leaves nothing picked.
                    If ._LB_File.SelectedIndex < 0 Then
                        If ._LB_Dir.SelectedIndex < 0 AndAlso ._LB_Dir.Items.Count > 0 Then
                            ._LB_Dir.SelectedIndex = 0
                        ElseIf ._LB_File.Items.Count > 0 Then
                            ._LB_File.SelectedIndex = 0
                        End If
                    End If
                    ._MI_Start.Enabled = True
                    ._MI_Start.PerformClick()
                End If
            End With
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

    Public Sub _Feed()
        Try
            ' One step of the show, forward or back as set. In the tests, a step past the last
            ' folder's last picture wraps to the first folder's first.
            If _FormCfg._RB_Feed_Nxt.Checked Then
                _FormMain._LBDn()
            Else
                _FormMain._LBUp()
            End If
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "ログ"
    Public Sub _LogOut(ByVal ex As Exception)
        Try
            ' The empty Catch keeps a failed write from raising inside the Catch blocks that call
            ' this.
            IO.File.AppendAllText(IO.Path.Combine(_MyPass, "TorteTix.log"), Now.ToString("yyyy/MM/dd HH:mm:ss") & " " & ex.ToString() & Environment.NewLine)
        Catch
        End Try
    End Sub
#End Region

End Module
