' A settings dialog that copies shared program settings into its controls and writes each change
' straight back into those shared values. _SetVal fills the controls from the shared values. After
' that, each control's event handler updates its own value, and some also call a routine that
' applies the change. Closing the dialog hides it and then calls _Write_Ini. Every handler catches
' its own exceptions and passes them to _LogOut.
Imports OzUD

Public Class FormCfg

#Region "ダイアログ最前面化"
    Private Sub _ChkB_MainTop_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _ChkB_MainTop.CheckedChanged
        Try
            _MainTop = _ChkB_MainTop.Checked
            ' The main form's TopMost follows the checkbox right away, before _SetTopMost is
            ' called.
            _FormMain.TopMost = _MainTop
            Call _SetTopMost()
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "前回終了時から再開"
    Private Sub _ChkB_Cont_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _ChkB_Cont.CheckedChanged
        Try
            _StartCont = _ChkB_Cont.Checked
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "起動時開始"
    Private Sub _ChkB_RunStart_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _ChkB_RunStart.CheckedChanged
        Try
            _StartRun = _ChkB_RunStart.Checked
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "タイリング"
    Private Sub _ChkB_Tile_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _ChkB_Tile.CheckedChanged
        Try
            _RqTile = _ChkB_Tile.Checked
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "Timeup"
    Private Sub _UD_Time_ValueChanged(ByVal sender As System.Object, ByVal e As OzUD.ValueChangedEventArgs) Handles _UD_Time.ValueChanged
        Try
            ' The progress bar maximum and _IntTim both take the same converted value, so they
            ' stay equal. If the value does not fit in Int32, the conversion throws and the error
            ' is logged.
            _FormMain._Prg.Maximum = Convert.ToInt32(_UD_Time.Value)
            _IntTim = Convert.ToInt32(_UD_Time.Value)
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "_Ini Write"
    Private Sub _B_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _B_Close.Click
        Try
            ' The dialog is hidden before the write, so it closes even if _Write_Ini throws.
            Me.Hide()
            Call _Write_Ini()
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "FolderList"
    Private Sub _B_FoldList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _B_FoldList.Click
        Try
            _FormFold.Location = _FoldLoc
            Call _FormFold._MakeForm()
            ' ShowDialog blocks until the folder form closes. Only then are the directory list
            ' reread and the button caption refreshed from _SelMst.
            _FormFold.ShowDialog()
            Call _ReadDirList()
            _B_FoldList.Text = _SelMst
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

#End Region

#Region "ImageSize"
    Private Sub _RB_Size_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _RB_Size_Full.Click, _RB_Size_Org.Click
        Try
            ' Both size radio buttons share this handler. Clicking Org leaves Full unchecked, so
            ' _RqStretch becomes False.
            _RqStretch = _RB_Size_Full.Checked
            Call _SetImage()
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "DialogMainPos"
    Private Sub _RB_Main_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles _RB_Main_CB.Click, _
        _RB_Main_CM.Click, _
        _RB_Main_CT.Click, _
        _RB_Main_LB.Click, _
        _RB_Main_LM.Click, _
        _RB_Main_LT.Click, _
        _RB_Main_RB.Click, _
        _RB_Main_RM.Click, _
        _RB_Main_RT.Click

        Try
            ' All nine position buttons share this handler, and the clicked button is not passed
            ' on to _Loc_Main.
            Call _Loc_Main()
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "NG FileName Pattern"
    Private Sub _TB_Pass_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _TB_Pass.TextChanged
        Try
            ' Every keystroke copies the whole text into _NGFile, including an empty string.
            _NGFile = _TB_Pass.Text
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Setting these controls in code raises their change handlers, which write the same values
    ''' back. Ticking the top-most box this way also calls _SetTopMost. Setting the radio button in
    ''' code does not raise Click, so _SetImage is not called from here.
    ''' </summary>
    Public Sub _SetVal()
        Try
            _ChkB_MainTop.Checked = _FormMain.TopMost
            _ChkB_Cont.Checked = _StartCont
            _ChkB_RunStart.Checked = _StartRun
            _ChkB_Tile.Checked = _RqTile
            _RB_Size_Full.Checked = _RqStretch
            _UD_Time.Value = _FormMain._Prg.Maximum
            _TB_Pass.Text = _NGFile
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

#Region "自身"
    Public Sub New()
        MyBase.New()

        '本体の起動で (InitializeComponent()) をコールします
        Call InitializeComponent()

    End Sub
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' AutoSize is turned off first so that the fixed size below is kept.
            _UD_Time.AutoSize = False
            _UD_Time.Size = New Size(55, 21)
            _UD_Time.Location = New Point(41, 4)
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub
    Private Sub Me_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged
        Try
            ' Each move of the dialog stores its current position in _CfgLoc.
            _CfgLoc = Me.Location
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub
#End Region
End Class
