''' <summary>
''' A form that lets the user keep named master lists, one per file matching TorteTix_List_*.txt in
''' _MyPass, and edit the directory entries of the selected master. _MakeForm fills the master list
''' box and reselects the entry equal to _SelMst. Choosing a master sets _SelMst, the text box and
''' _FormCfg's button text, then reloads the directory list through _ReadDirList. Master changes are
''' written with _WrtMaster and directory changes with _WrtDirList. The text box Tag holds the last
''' accepted name, so TextChanged can tell user typing from text set by code.
''' </summary>
Public Class FormFold
    ''' <summary>
    ''' Index the master delete button removes; set by selection or add, and -1 after a deletion.
    ''' </summary>
    Dim _CurMstIdx As Integer
    ''' <summary>
    ''' Index the directory delete button removes; set by selection or add, and -1 after a removal.
    ''' </summary>
    Dim _CurDirIdx As Integer

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Tag starts as an empty string so the TextChanged comparison can call ToString on it
            ' before any master is chosen.
            _TB_Mst.Tag = ""
        Catch RExcept As Exception
            Call _LogOut(RExcept)
        End Try
    End Sub

    Private Sub Me_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.LocationChanged
        Try
            _FoldLoc = Me.Location
        Catch RExcept As Exception
            Call _LogOut(RExcept)
        End Try
    End Sub

    Public Sub _MakeForm()
        Try
            Dim FilList() As String
            Dim MstName As String
            Dim FwoExt As String
            Dim CurFile As String

            ' Clearing first lets _MakeForm run again without duplicating entries.
            _LB_Master.Items.Clear()

            FilList = IO.Directory.GetFiles(_MyPass, "TorteTix_List_*.txt")
            For Each CurFile In FilList
                FwoExt = IO.Path.GetFileNameWithoutExtension(CurFile)
                ' Strips the 14-character "TorteTix_List_" prefix, so "TorteTix_List_Photos.txt" is
                ' listed as "Photos"; a file named only with the prefix gives "" and is skipped
                ' below.
                MstName = FwoExt.Substring(14)
                If MstName <> "" Then
                    _LB_Master.Items.Add(MstName)
                    If _SelMst <> "" AndAlso MstName = _SelMst Then
                        ' Setting SelectedIndex runs the selection handler below, which loads that
                        ' master's directory list.
                        _LB_Master.SelectedIndex = _LB_Master.Items.Count - 1
                    End If
                End If
            Next

        Catch RExcept As Exception
            Call _LogOut(RExcept)
        End Try
    End Sub

#Region "１．ボタン"
    Private Sub _B_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _B_OK.Click
        Try
            ' Hides instead of closing so the same form and its lists can be shown again. The
            ' result ends the dialog, so that Mono enables the windows it disabled for it again.
            Me.DialogResult = DialogResult.OK
            Me.Hide()
        Catch RExcept As Exception
            Call _LogOut(RExcept)
        End Try
    End Sub
#End Region

#Region "２．マスタリスト"
    Private Sub _B_AddM_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _B_AddM.Click
        Try
            ' An empty name adds nothing.
            If _TB_Mst.Text = "" Then Exit Sub
            ' ネーミング
            _LB_Master.Items.Add(_TB_Mst.Text)
            _SelMst = _TB_Mst.Text
            _CurMstIdx = _LB_Master.Items.Count - 1
            _FormCfg._B_FoldList.Text = _SelMst

            ' マスタ書込
            Call _WrtMaster()

            ' リスト書込
            Call _ReadDirList()

        Catch RExcept As Exception
            Call _LogOut(RExcept)
        End Try
    End Sub

    Private Sub _B_UpdM_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' Does nothing when no master is current.
            If _SelMst = "" Then Exit Sub

            ' マスタ書込
            Call _WrtMaster()

            ' リスト書込
            Call _ReadDirList()

        Catch RExcept As Exception
            Call _LogOut(RExcept)
        End Try
    End Sub

    Private Sub _B_DelM_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _B_DelM.Click
        Try
            ' A selection is required, but removal uses _CurMstIdx, which the selection handler
            ' keeps equal to the selected index.
            If _LB_Master.SelectedItems.Count <= 0 Then Exit Sub
            ' マスタ書込
            _LB_Master.Items.RemoveAt(_CurMstIdx)
            _SelMst = ""
            _CurMstIdx = -1
            ' Emptying the text box runs TextChanged: with Tag still "Photos" and Text "", it
            ' enables adding, clears the directory list and sets _SelMst to "".
            _TB_Mst.Text = ""
            Call _WrtMaster()

            ' 表示クリア
            _LB_Dir.Items.Clear()

        Catch RExcept As Exception
            Call _LogOut(RExcept)
        End Try
    End Sub
#End Region

#Region "３．リスト"
    Private Sub _B_AddL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _B_AddL.Click
        Try
            ' ネーミング
            _LB_Dir.Items.Add(_TV.OzSelectedDirectory)
            _CurDirIdx = _LB_Dir.Items.Count - 1

            ' リスト書込
            Call _WrtDirList()

        Catch RExcept As Exception
            Call _LogOut(RExcept)
        End Try
    End Sub

    Private Sub _B_DelL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _B_DelL.Click
        Try
            ' 削除
            _LB_Dir.Items.RemoveAt(_CurDirIdx)
            ' The delete button stays disabled until another directory entry is selected, which
            ' sets the index again.
            _CurDirIdx = -1
            _B_DelL.Enabled = False

            ' リスト書込
            Call _WrtDirList()

        Catch RExcept As Exception
            Call _LogOut(RExcept)
        End Try
    End Sub
#End Region

#Region "４．ティツリー"
    Private Sub _TV_OzDirectoryChanged(ByVal sender As Object, ByVal e As OzDirTV.OzDirectoryChangedEventArgs) Handles _TV.OzDirectoryChanged
        Try
            ' A directory change in the tree enables adding it to the list.
            _B_AddL.Enabled = True
        Catch RExcept As Exception
            Call _LogOut(RExcept)
        End Try
    End Sub
#End Region

#Region "５．コンボＢＯＸ"
    Private Sub _LB_Master_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _LB_Master.SelectedIndexChanged
        Try
            _CurMstIdx = _LB_Master.SelectedIndex
            ' An emptied selection gives "", as Tag must not be Nothing for TextChanged.
            _SelMst = If(_LB_Master.SelectedItem, "")
            ' Tag is set before Text so TextChanged sees equal values. If Text were set first, it
            ' would compare against the old Tag, clear the directory list and change _SelMst.
            _TB_Mst.Tag = _SelMst
            _TB_Mst.Text = _SelMst
            ' Both list buttons stay off until a tree directory or list entry is picked.
            _B_AddL.Enabled = False
            _B_DelL.Enabled = False

            ' Runs after _SelMst is set, so the list of the new master is read.
            Call _ReadDirList()

            ' メイン更新
            _FormCfg._B_FoldList.Text = _SelMst

        Catch RExcept As Exception
            Call _LogOut(RExcept)
        End Try
    End Sub

    Private Sub _LB_Dir_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _LB_Dir.SelectedIndexChanged
        Try
            ' Passes the picked entry to _TV so the tree shows it.
            _TV.OzSelectedDirectory = _LB_Dir.SelectedItem
            _CurDirIdx = _LB_Dir.SelectedIndex
            _B_DelL.Enabled = True

        Catch RExcept As Exception
            Call _LogOut(RExcept)
        End Try
    End Sub
#End Region

#Region "６．テキストボックス"
    Private Sub _TB_Mst_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _TB_Mst.TextChanged
        Try
            ' A name that differs from Tag, for example Tag "Photos" and Text "Photos2", is
            ' treated as a new master: the directory list is cleared and _SelMst follows the text.
            ' This handler writes nothing.
            If _TB_Mst.Tag.ToString <> _TB_Mst.Text Then
                _B_AddL.Enabled = True
                _LB_Dir.Items.Clear()
                _SelMst = _TB_Mst.Text
            End If
        Catch RExcept As Exception
            Call _LogOut(RExcept)
        End Try
    End Sub

    Private Sub _TB_Mst_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles _TB_Mst.Leave
        Try
            ' On leaving, the typed text becomes the reference for later TextChanged comparisons.
            _TB_Mst.Tag = _TB_Mst.Text
        Catch RExcept As Exception
            Call _LogOut(RExcept)
        End Try
    End Sub
#End Region
End Class
