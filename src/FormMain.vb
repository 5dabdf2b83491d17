' Steps through the files of a set of folders, by hand or on a timer. Choosing a folder in _LB_Dir
' fills _LB_File through _Make_Files. Choosing a file updates the position counter, works out the
' file that comes after it into _NxtFile, and calls _SetImage. _Tim adds up elapsed ticks and
' calls _Feed each time the configured interval passes, and _RunSts records whether the timer
' runs. A global key and mouse hook (_KMH) lets Up, Down, Space and Delete act on the lists while
' the pointer is over the window, which is tracked through _MainRect and _OnMain. Minimising moves
' the window to the tray, and closing drops the hook and passes the saved _Org values to
' _SetWallpaper.
Imports System
Imports OzKMHook
Imports System.ComponentModel
Imports OzDirTV
Imports System.Drawing.Design
Imports Microsoft.Win32

Public Class FormMain

	''' <summary>
	''' Set when the file selection changes and cleared by _LB_File_KeyDown. _LB_File_KeyUp then
	''' knows whether the list box already moved on its own for that key.
	''' </summary>
	Private _IdxChg As Boolean
	Private _InClk As Boolean
	Private _FirstClick As Boolean
	Private _DblClick As Boolean
	Private _IsDesktop As Boolean
	''' <summary>
	''' Edge flag for the pointer entering _MainRect, so _SetTopMost runs once per entry instead of
	''' on every hooked mouse move.
	''' </summary>
	Private _IntoMain As Boolean
	Private _IntoPic As Boolean
	Private _hWndDT As Integer

	Public Sub New()
		InitializeComponent()
	End Sub

	'========================================================================================
	'	Form Event
	'========================================================================================
	Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Try
			'Tab->FileListから初期状態にするとSplitの動きがおかしくなる為指定
			_SC1.Panel2MinSize = 150
			_NoChk = False

			' The hook reports key events, mouse moves and wheel turns, with process checking on,
			' but no button events.
			With _KMH
				.CheckProcess = True
				.CheckKey = True
				.CheckMouse = True
				.ButtonEvent = False
				.MoveEvent = True
				.WheelEvent = True
			End With

			_LB_File.Focus()
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub
	Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
		Try
			' _MainRect is refreshed here and in the resize, size and location handlers, because
			' the mouse hook tests screen points against it.
			_MainRect = Me.Bounds
			' Auto-start only when at least one folder is loaded. State is set to not running with
			' no file position before _RunClick is entered.
			If _LB_Dir.Items.Count > 0 AndAlso _StartRun Then
				_RunSts = False
				_CurFilePos = -1
				_RunClick()
			End If
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub
	Private Sub Me_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
		Try
			_MainRect = Me.Bounds
			' Minimised, the window lives only as a tray icon. _NI_MouseDown brings it back.
			If Me.WindowState = FormWindowState.Minimized Then
				Me.ShowInTaskbar = False
				_NI.Visible = True
			Else
				Me.ShowInTaskbar = True
				_NI.Visible = False
			End If
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub
	Private Sub Me_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
		Try
			_MainRect = Me.Bounds
			_MainW = Me.Width
			_MainH = Me.Height
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub
	Private Sub Me_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.LocationChanged
		Try
			_MainRect = Me.Bounds
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub
	Private Sub Me_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
		Try
			If Me.Visible AndAlso Me.WindowState = FormWindowState.Normal Then
				_SetTopMost()
			End If
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub
	Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
		Try
			_NI.Visible = False			'トレイアイコンを消さないと、アプリケーションが終了してもトレイにアイコンが残る
			' The hook is disposed before the wallpaper call, so no hooked events arrive while the
			' form is closing.
			_KMH.Dispose()

			_SetWallpaper(_OrgWP, _OrgStyl, _OrgTile)
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub
	Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
		Try
			' Every position change is rewritten here before the base handler sees it. This keeps
			' the z-order set by _MainTop even when other code or the system moves the window.
			If m.Msg = WM_WINDOWPOSCHANGING Then
				'フォームの最大化が効かなくなるという副作用アリ
				Dim winpos As WINDOWPOS = CType(System.Runtime.InteropServices.Marshal.PtrToStructure(m.LParam, GetType(WINDOWPOS)), WINDOWPOS)

				If _MainTop Then
					winpos.hwndInsertAfter = CType(HWND_TOPMOST, System.IntPtr)
				Else
					winpos.hwndInsertAfter = CType(HWND_NOTOPMOST, System.IntPtr)
				End If

				' The edited WINDOWPOS is written back into the same lParam buffer. Without this
				' the change would be lost, because winpos is a copy.
				System.Runtime.InteropServices.Marshal.StructureToPtr(winpos, m.LParam, True)
			End If

			MyBase.WndProc(m)
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

	'========================================================================================
	'	General
	'========================================================================================
	Private Sub _NI_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _NI.MouseDown
		Try
			If e.Button = Windows.Forms.MouseButtons.Left Then
				Me.ShowInTaskbar = True
				_NI.Visible = False
				Me.WindowState = FormWindowState.Normal
			End If
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub
	Private Sub _B_Run_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _B_Run.Click
		Try
			_RunClick()
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub
	Private Sub _B_Opt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _B_Opt.Click
		Try
			_FormCfg.Location = _CfgLoc
			_FormCfg._SetVal()
			_FormCfg.ShowDialog(Me)
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub
	Private Sub _B_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _B_Exit.Click
		' Settings are written only by this button and the End menu item. Me_Closing does not
		' write them, so closing the window another way skips _Write_Ini.
		_Write_Ini()
		Me.Close()
	End Sub
	Private Sub _Tim_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Tim.Tick
		Try
			' Each tick adds 0.1 and the bar shows the whole part. With _IntTim = 5, the bar
			' climbs 0 to 5 and _Feed runs on the first tick whose total exceeds 5, about 50
			' ticks.
			_ErpTtl = _ErpTtl + 0.1

			If _ErpTtl > _IntTim Then
				' The bar is filled to its end before _Feed runs, then emptied, so the feed shows
				' as a full cycle.
				_Prg.Value = _IntTim
				_ErpTtl = 0
				_Feed()
				_Prg.Value = 0
			Else
				_Prg.Value = Int(_ErpTtl)
			End If

		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub
	'========================================================================================
	'	Main Panel
	'========================================================================================
	Private Sub _LB_Dir_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _LB_Dir.SelectedIndexChanged
		Try
			If _LB_Dir.SelectedIndex < 0 Then Exit Sub

			' _CurDirPos is 1-based while _WorkDir is 0-based, hence the +1 and -1.
			_CurDirPos = _LB_Dir.SelectedIndex + 1
			_SelDir = _WorkDir(_CurDirPos - 1)		'表示中フォルダー
			_Make_Files(_SelDir)
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub
	Private Sub _LB_Dir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _LB_Dir.Click
		Try
			_NoSkip = True
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub
	Private Sub _LB_File_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _LB_File.SelectedIndexChanged
		Try
			_NxtFile = ""
			' _NxtFile is cleared first, so an empty list or no selection leaves no stale next
			' file.
			If _LB_File.Items.Count = 0 OrElse _LB_File.SelectedItems.Count = 0 Then Exit Sub
			_IdxChg = True
			' _CurFilePos is 1-based. Its 0-based counterpart indexes _WorkFile.
			_CurFilePos = _LB_File.SelectedIndex + 1
			_SelFile = _WorkFile(_LB_File.SelectedIndex)				'選択された(表示中)ファイル

			'次ファイル名設定
			If _FormCfg._RB_Feed_Nxt.Checked AndAlso _LB_File.SelectedIndex = _LB_File.Items.Count - 1 Then
				If _LB_Dir.SelectedIndex = _LB_Dir.Items.Count - 1 Then
					_Make_Files2(_WorkDir(0))
				Else
					_Make_Files2(_WorkDir(_LB_Dir.SelectedIndex + 1))
				End If

				If _WorkFile2.Count > 0 Then
					_NxtFile = _WorkFile2(0)
				End If

			ElseIf _FormCfg._RB_Feed_Prv.Checked AndAlso _LB_File.SelectedIndex = 0 Then
				If _LB_Dir.SelectedIndex = 0 Then
					_Make_Files2(_WorkDir(_LB_Dir.Items.Count - 1))
				Else
					_Make_Files2(_WorkDir(_LB_Dir.SelectedIndex - 1))
				End If

				If _WorkFile2.Count > 0 Then
					_NxtFile = _WorkFile2(_WorkFile2.Count - 1)
				End If

			Else
				If _FormCfg._RB_Feed_Nxt.Checked Then
					_NxtFile = _WorkFile(_LB_File.SelectedIndex + 1)
				Else
					_NxtFile = _WorkFile(_LB_File.SelectedIndex - 1)
				End If
			End If

			' Shows the 1-based position against the list size, e.g. "3 / 10".
			_Sts3.Text = _CurFilePos.ToString() & " / " & _WorkFile.Count.ToString()
			_SetImage()
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub
	Private Sub _LB_File_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _LB_File.KeyDown
		' A selection changed before this key, by a click or the show, is not the key's doing.
		_IdxChg = False
	End Sub
	Private Sub _LB_File_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _LB_File.KeyUp
		Try
			' This handler runs only when the list box itself did not move the selection. That
			' happens at either end of the list, where the key is used to cross into the adjacent
			' folder.
			If _IdxChg Then			'ListBoxのSelectedIndexが変わっていたらはじく
				_IdxChg = False
				Exit Sub
			End If

			' Example: 10 files at position 10, Down gives 11, which wraps to file 1 of the next
			' folder. Past the last folder it wraps to folder 1. Setting _LB_Dir.SelectedIndex
			' rebuilds the file list through its change handler.
			If e.KeyCode = Keys.Down AndAlso _CurFilePos <= _LB_File.Items.Count Then
				_CurFilePos = _CurFilePos + 1

				If _CurFilePos > _LB_File.Items.Count Then
					_CurFilePos = 1
					_CurDirPos = _CurDirPos + 1
				End If
				If _CurDirPos > _WorkDir.Count Then _CurDirPos = 1
				_LB_Dir.SelectedIndex = _CurDirPos - 1

			ElseIf e.KeyCode = Keys.Up AndAlso _CurFilePos >= 1 Then
				_CurFilePos = _CurFilePos - 1

				' Going up past file 1 moves to the previous folder, wrapping to the last. The
				' last file of the newly shown list is then selected.
				If _CurFilePos < 1 Then
					_CurDirPos = _CurDirPos - 1
				End If
				If _CurDirPos < 1 Then _CurDirPos = _WorkDir.Count
				_LB_Dir.SelectedIndex = _CurDirPos - 1

				_CurFilePos = _LB_File.Items.Count
				_LB_File.SelectedIndex = _LB_File.Items.Count - 1
			End If

			'実際の処理は_LB_File_SelectedIndexChanged
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub
	'========================================================================================
	'	Popup
	'========================================================================================
	Private Sub _MI_Start_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _MI_Start.Click
		Try
			' Guarded so a second Start does not reset _ErpTtl or restart a running timer. The
			' button caption shows the state.
			If _RunSts = False Then
				_RunSts = True
				_B_Run.Text = "止"
				_ErpTtl = 0
				_Tim.Start()
			End If
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub
	Private Sub _MI_Stop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _MI_Stop.Click
		Try
			If _RunSts Then
				_RunSts = False
				_B_Run.Text = "始"
				_Tim.Stop()
				_Prg.Value = 0
			End If
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub
	Private Sub _MI_Reset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _MI_Reset.Click
		Try
			' Key and mouse checking are switched off and back on, so both end enabled as Me_Load
			' set them.
			_KMH.CheckKey = False
			_KMH.CheckMouse = False
			_KMH.CheckKey = True
			_KMH.CheckMouse = True
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub
	Private Sub _MI_Setting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _MI_Setting.Click
		Try
			_FormCfg.Location = _CfgLoc
			_FormCfg._SetVal()
			_FormCfg.ShowDialog(Me)
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub
	Private Sub _MI_End_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _MI_End.Click
		_Write_Ini()
		Me.Close()
	End Sub
	Private Sub _CMS_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles _CMS.Opening
		' Only the menu item that changes the current run state is enabled.
		If _RunSts Then
			_MI_Start.Enabled = False
			_MI_Stop.Enabled = True
		Else
			_MI_Start.Enabled = True
			_MI_Stop.Enabled = False
		End If
	End Sub

	'========================================================================================
	'	KBDMS HOOK
	'========================================================================================
	Friend WithEvents _KMH As MyKeyMouseHook = New MyKeyMouseHook

	Private Sub _KMH_KeyDown(ByVal sender As Object, ByVal e As OzKMHook.MyHookEventArgs) Handles _KMH.KeyDown
		Try
			' Hooked keys count only while the pointer is over the main window. Up, Down, Space
			' and Delete are marked handled on both key down and key up. Any other key is left
			' untouched.
			If _OnMain Then
				If e.vkCode = Keys.Up OrElse e.vkCode = Keys.Down OrElse e.vkCode = Keys.Space Then
				ElseIf e.vkCode = Keys.Delete Then
				Else
					Exit Sub
				End If
				e.Handled = True
			End If
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub
	Private Sub _KMH_KeyUp(ByVal sender As Object, ByVal e As OzKMHook.MyHookEventArgs) Handles _KMH.KeyUp
		Try
			If _OnMain Then
				Select Case e.vkCode
					Case Keys.Up
						_LBUp()

						e.Handled = True
					Case Keys.Down
						_LBDn()

						e.Handled = True
					Case Keys.Space
						_BRunClick()

						e.Handled = True
					Case Keys.Delete
						' Deletes the selected file to the recycle bin, showing only error
						' dialogs. The lists are not rebuilt here.
						If _WorkFile.Count > 0 AndAlso IO.File.Exists(_WorkFile(_LB_File.SelectedIndex)) Then
							My.Computer.FileSystem.DeleteFile(_WorkFile(_LB_File.SelectedIndex),
																		FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin)
						End If

						e.Handled = True
					Case Else
				End Select
			End If
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub
	Private Sub _KMH_MouseMove(ByVal sender As Object, ByVal e As OzKMHook.MyHookEventArgs) Handles _KMH.MouseMove
		Try
			' _OnMain gates the hooked key handlers. _SetTopMost is called only on the move that
			' first enters the window.
			If _FormMain.Visible AndAlso _MainRect.Contains(e.Point) Then
				_OnMain = True

				If Not _IntoMain Then
					_IntoMain = True
					_SetTopMost()
				End If
			Else
				_OnMain = False
				_IntoMain = False
			End If

		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub
	Private Sub _KMH_MouseWheel(ByVal sender As Object, ByVal e As OzKMHook.MyHookEventArgs) Handles _KMH.MouseWheel
		Try
			' Wheel turns act only when the hooked process path ends with the executable name
			' tested here. Scrolling up steps back, and any other delta steps forward.
			If e.ProcessPath.ToLower.EndsWith("\tortetix.exe") Then		'TorteTix.exeだけにフック
				If e.Delta > 0 Then
					_LBUp()
				Else
					_LBDn()
				End If
			End If

		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

	Private Sub _SC1_SplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles _SC1.SplitterMoved
		Try
			' The splitter position is kept in _SplitPos whenever the user moves it.
			_SplitPos = _SC1.SplitterDistance

		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

	'========================================================================================
	'	OThers Sub
	'========================================================================================
	Public Sub _LBUp()
		Try
			_KeyUp = True

			' Does nothing unless a file is selected. At the first file it moves to the previous
			' folder, wrapping from folder 0 to the last, then selects that folder's last file.
			' Example: folder 0, file 0 becomes the last folder's last file.
			If _LB_File.Items.Count > 0 AndAlso _LB_File.SelectedItems.Count > 0 Then
				If _LB_File.SelectedIndex > 0 Then
					_LB_File.SelectedIndex = _LB_File.SelectedIndex - 1
				Else
					If _LB_Dir.SelectedIndex > 0 Then
						_LB_Dir.SelectedIndex = _LB_Dir.SelectedIndex - 1
					Else
						_LB_Dir.SelectedIndex = _LB_Dir.Items.Count - 1
					End If
					_LB_File.SelectedIndex = _LB_File.Items.Count - 1
				End If
			End If

		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub
	Public Sub _LBDn()
		Try
			_KeyDn = True

			' Mirror of _LBUp: past the last file it moves to the next folder, wrapping to folder
			' 0, and selects its first file.
			If _LB_File.Items.Count > 0 AndAlso _LB_File.SelectedItems.Count > 0 Then
				If _LB_File.SelectedIndex < _LB_File.Items.Count - 1 Then
					_LB_File.SelectedIndex = _LB_File.SelectedIndex + 1
				Else
					If _LB_Dir.SelectedIndex < _LB_Dir.Items.Count - 1 Then
						_LB_Dir.SelectedIndex = _LB_Dir.SelectedIndex + 1
					Else
						_LB_Dir.SelectedIndex = 0
					End If
					_LB_File.SelectedIndex = 0
				End If
			End If

		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub
	Public Sub _BRunClick()
		Try
			' PerformClick sends Space through _B_Run_Click, so the hook and the button act the
			' same way.
			_B_Run.PerformClick()

		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

End Class
