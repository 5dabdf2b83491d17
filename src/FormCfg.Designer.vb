<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCfg
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents _B_Close As System.Windows.Forms.Button
    Friend WithEvents _B_FoldList As System.Windows.Forms.Button
    Friend WithEvents _ChkB_Cont As System.Windows.Forms.CheckBox
    Friend WithEvents _ChkB_MainTop As System.Windows.Forms.CheckBox
    Friend WithEvents _ChkB_RunStart As System.Windows.Forms.CheckBox
    Friend WithEvents _GB_FeedLoc As System.Windows.Forms.GroupBox
    Friend WithEvents _GB_MainPos As System.Windows.Forms.GroupBox
    Friend WithEvents _GB_Size As System.Windows.Forms.GroupBox
    Friend WithEvents _L01 As System.Windows.Forms.Label
    Friend WithEvents _L02 As System.Windows.Forms.Label
    Friend WithEvents _L12 As System.Windows.Forms.Label
    Friend WithEvents _RB_Feed_Nxt As System.Windows.Forms.RadioButton
    Friend WithEvents _RB_Feed_Prv As System.Windows.Forms.RadioButton
    Friend WithEvents _RB_Main_CB As System.Windows.Forms.RadioButton
    Friend WithEvents _RB_Main_CM As System.Windows.Forms.RadioButton
    Friend WithEvents _RB_Main_CT As System.Windows.Forms.RadioButton
    Friend WithEvents _RB_Main_LB As System.Windows.Forms.RadioButton
    Friend WithEvents _RB_Main_LM As System.Windows.Forms.RadioButton
    Friend WithEvents _RB_Main_LT As System.Windows.Forms.RadioButton
    Friend WithEvents _RB_Main_RB As System.Windows.Forms.RadioButton
    Friend WithEvents _RB_Main_RM As System.Windows.Forms.RadioButton
    Friend WithEvents _RB_Main_RT As System.Windows.Forms.RadioButton
    Friend WithEvents _RB_Size_Full As System.Windows.Forms.RadioButton
    Friend WithEvents _RB_Size_Org As System.Windows.Forms.RadioButton
    Friend WithEvents _TB_Pass As System.Windows.Forms.TextBox
    Friend WithEvents _TT As System.Windows.Forms.ToolTip
    Friend WithEvents _ChkB_Tile As System.Windows.Forms.CheckBox
    Friend WithEvents _UD_Time As OzUD.OzUD

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormCfg))
        Me._B_Close = New System.Windows.Forms.Button()
        Me._B_FoldList = New System.Windows.Forms.Button()
        Me._ChkB_Cont = New System.Windows.Forms.CheckBox()
        Me._ChkB_MainTop = New System.Windows.Forms.CheckBox()
        Me._ChkB_RunStart = New System.Windows.Forms.CheckBox()
        Me._GB_FeedLoc = New System.Windows.Forms.GroupBox()
        Me._RB_Feed_Prv = New System.Windows.Forms.RadioButton()
        Me._RB_Feed_Nxt = New System.Windows.Forms.RadioButton()
        Me._GB_MainPos = New System.Windows.Forms.GroupBox()
        Me._RB_Main_RB = New System.Windows.Forms.RadioButton()
        Me._RB_Main_CB = New System.Windows.Forms.RadioButton()
        Me._RB_Main_LB = New System.Windows.Forms.RadioButton()
        Me._RB_Main_RM = New System.Windows.Forms.RadioButton()
        Me._RB_Main_CM = New System.Windows.Forms.RadioButton()
        Me._RB_Main_LM = New System.Windows.Forms.RadioButton()
        Me._RB_Main_RT = New System.Windows.Forms.RadioButton()
        Me._RB_Main_CT = New System.Windows.Forms.RadioButton()
        Me._RB_Main_LT = New System.Windows.Forms.RadioButton()
        Me._GB_Size = New System.Windows.Forms.GroupBox()
        Me._RB_Size_Full = New System.Windows.Forms.RadioButton()
        Me._RB_Size_Org = New System.Windows.Forms.RadioButton()
        Me._L01 = New System.Windows.Forms.Label()
        Me._L02 = New System.Windows.Forms.Label()
        Me._L12 = New System.Windows.Forms.Label()
        Me._TB_Pass = New System.Windows.Forms.TextBox()
        Me._TT = New System.Windows.Forms.ToolTip(Me.components)
        Me._UD_Time = New OzUD.OzUD()
        Me._ChkB_Tile = New System.Windows.Forms.CheckBox()
        Me._GB_FeedLoc.SuspendLayout()
        Me._GB_MainPos.SuspendLayout()
        Me._GB_Size.SuspendLayout()
        Me.SuspendLayout()
        '
        '_B_Close
        '
        Me._B_Close.DialogResult = System.Windows.Forms.DialogResult.OK
        Me._B_Close.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._B_Close.ForeColor = System.Drawing.Color.Black
        Me._B_Close.Location = New System.Drawing.Point(206, 137)
        Me._B_Close.Name = "_B_Close"
        Me._B_Close.Size = New System.Drawing.Size(57, 26)
        Me._B_Close.TabIndex = 41
        Me._B_Close.Text = "閉じる"
        '
        '_B_FoldList
        '
        Me._B_FoldList.BackColor = System.Drawing.SystemColors.Control
        Me._B_FoldList.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._B_FoldList.ForeColor = System.Drawing.Color.Blue
        Me._B_FoldList.Location = New System.Drawing.Point(82, 137)
        Me._B_FoldList.Name = "_B_FoldList"
        Me._B_FoldList.Size = New System.Drawing.Size(118, 26)
        Me._B_FoldList.TabIndex = 40
        Me._B_FoldList.TabStop = False
        Me._B_FoldList.Text = "フォルダリスト"
        Me._TT.SetToolTip(Me._B_FoldList, "リスト編集/選択")
        Me._B_FoldList.UseVisualStyleBackColor = False
        '
        '_ChkB_Cont
        '
        Me._ChkB_Cont.AutoSize = True
        Me._ChkB_Cont.BackColor = System.Drawing.SystemColors.ControlLight
        Me._ChkB_Cont.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._ChkB_Cont.Checked = True
        Me._ChkB_Cont.CheckState = System.Windows.Forms.CheckState.Checked
        Me._ChkB_Cont.ForeColor = System.Drawing.Color.Black
        Me._ChkB_Cont.Location = New System.Drawing.Point(122, 41)
        Me._ChkB_Cont.Name = "_ChkB_Cont"
        Me._ChkB_Cont.Size = New System.Drawing.Size(126, 16)
        Me._ChkB_Cont.TabIndex = 24
        Me._ChkB_Cont.Text = "前回終了時から再開"
        Me._ChkB_Cont.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._TT.SetToolTip(Me._ChkB_Cont, "前回終了時の画像から再開")
        Me._ChkB_Cont.UseVisualStyleBackColor = False
        '
        '_ChkB_MainTop
        '
        Me._ChkB_MainTop.AutoSize = True
        Me._ChkB_MainTop.BackColor = System.Drawing.SystemColors.ControlLight
        Me._ChkB_MainTop.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._ChkB_MainTop.ForeColor = System.Drawing.Color.Black
        Me._ChkB_MainTop.Location = New System.Drawing.Point(174, 58)
        Me._ChkB_MainTop.Name = "_ChkB_MainTop"
        Me._ChkB_MainTop.Size = New System.Drawing.Size(74, 16)
        Me._ChkB_MainTop.TabIndex = 17
        Me._ChkB_MainTop.Text = "メイン最前"
        Me._ChkB_MainTop.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._TT.SetToolTip(Me._ChkB_MainTop, "メインダイアログのZオーダー")
        Me._ChkB_MainTop.UseVisualStyleBackColor = False
        '
        '_ChkB_RunStart
        '
        Me._ChkB_RunStart.AutoSize = True
        Me._ChkB_RunStart.BackColor = System.Drawing.SystemColors.ControlLight
        Me._ChkB_RunStart.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._ChkB_RunStart.ForeColor = System.Drawing.Color.Black
        Me._ChkB_RunStart.Location = New System.Drawing.Point(164, 24)
        Me._ChkB_RunStart.Name = "_ChkB_RunStart"
        Me._ChkB_RunStart.Size = New System.Drawing.Size(84, 16)
        Me._ChkB_RunStart.TabIndex = 23
        Me._ChkB_RunStart.Text = "起動時開始"
        Me._ChkB_RunStart.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._TT.SetToolTip(Me._ChkB_RunStart, "起動時にスライドショー開始")
        Me._ChkB_RunStart.UseVisualStyleBackColor = False
        '
        '_GB_FeedLoc
        '
        Me._GB_FeedLoc.BackColor = System.Drawing.SystemColors.ControlLight
        Me._GB_FeedLoc.Controls.Add(Me._RB_Feed_Prv)
        Me._GB_FeedLoc.Controls.Add(Me._RB_Feed_Nxt)
        Me._GB_FeedLoc.ForeColor = System.Drawing.Color.Black
        Me._GB_FeedLoc.Location = New System.Drawing.Point(4, 29)
        Me._GB_FeedLoc.Name = "_GB_FeedLoc"
        Me._GB_FeedLoc.Size = New System.Drawing.Size(109, 35)
        Me._GB_FeedLoc.TabIndex = 2
        Me._GB_FeedLoc.TabStop = False
        Me._GB_FeedLoc.Text = "タイマー送り方向"
        '
        '_RB_Feed_Prv
        '
        Me._RB_Feed_Prv.AutoSize = True
        Me._RB_Feed_Prv.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._RB_Feed_Prv.Location = New System.Drawing.Point(55, 15)
        Me._RB_Feed_Prv.Name = "_RB_Feed_Prv"
        Me._RB_Feed_Prv.Size = New System.Drawing.Size(43, 15)
        Me._RB_Feed_Prv.TabIndex = 1
        Me._RB_Feed_Prv.Text = "前へ"
        '
        '_RB_Feed_Nxt
        '
        Me._RB_Feed_Nxt.AutoSize = True
        Me._RB_Feed_Nxt.Checked = True
        Me._RB_Feed_Nxt.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._RB_Feed_Nxt.Location = New System.Drawing.Point(11, 15)
        Me._RB_Feed_Nxt.Name = "_RB_Feed_Nxt"
        Me._RB_Feed_Nxt.Size = New System.Drawing.Size(43, 15)
        Me._RB_Feed_Nxt.TabIndex = 0
        Me._RB_Feed_Nxt.TabStop = True
        Me._RB_Feed_Nxt.Text = "次へ"
        '
        '_GB_MainPos
        '
        Me._GB_MainPos.BackColor = System.Drawing.SystemColors.ControlLight
        Me._GB_MainPos.Controls.Add(Me._RB_Main_RB)
        Me._GB_MainPos.Controls.Add(Me._RB_Main_CB)
        Me._GB_MainPos.Controls.Add(Me._RB_Main_LB)
        Me._GB_MainPos.Controls.Add(Me._RB_Main_RM)
        Me._GB_MainPos.Controls.Add(Me._RB_Main_CM)
        Me._GB_MainPos.Controls.Add(Me._RB_Main_LM)
        Me._GB_MainPos.Controls.Add(Me._RB_Main_RT)
        Me._GB_MainPos.Controls.Add(Me._RB_Main_CT)
        Me._GB_MainPos.Controls.Add(Me._RB_Main_LT)
        Me._GB_MainPos.Location = New System.Drawing.Point(6, 103)
        Me._GB_MainPos.Name = "_GB_MainPos"
        Me._GB_MainPos.Size = New System.Drawing.Size(70, 62)
        Me._GB_MainPos.TabIndex = 6
        Me._GB_MainPos.TabStop = False
        Me._GB_MainPos.Text = "メイン"
        Me._TT.SetToolTip(Me._GB_MainPos, "メインダイアログの位置")
        '
        '_RB_Main_RB
        '
        Me._RB_Main_RB.Location = New System.Drawing.Point(47, 45)
        Me._RB_Main_RB.Name = "_RB_Main_RB"
        Me._RB_Main_RB.Size = New System.Drawing.Size(12, 14)
        Me._RB_Main_RB.TabIndex = 8
        '
        '_RB_Main_CB
        '
        Me._RB_Main_CB.Location = New System.Drawing.Point(28, 45)
        Me._RB_Main_CB.Name = "_RB_Main_CB"
        Me._RB_Main_CB.Size = New System.Drawing.Size(12, 14)
        Me._RB_Main_CB.TabIndex = 7
        '
        '_RB_Main_LB
        '
        Me._RB_Main_LB.Location = New System.Drawing.Point(9, 45)
        Me._RB_Main_LB.Name = "_RB_Main_LB"
        Me._RB_Main_LB.Size = New System.Drawing.Size(12, 12)
        Me._RB_Main_LB.TabIndex = 6
        '
        '_RB_Main_RM
        '
        Me._RB_Main_RM.Location = New System.Drawing.Point(47, 29)
        Me._RB_Main_RM.Name = "_RB_Main_RM"
        Me._RB_Main_RM.Size = New System.Drawing.Size(12, 14)
        Me._RB_Main_RM.TabIndex = 5
        '
        '_RB_Main_CM
        '
        Me._RB_Main_CM.Location = New System.Drawing.Point(28, 29)
        Me._RB_Main_CM.Name = "_RB_Main_CM"
        Me._RB_Main_CM.Size = New System.Drawing.Size(12, 14)
        Me._RB_Main_CM.TabIndex = 4
        '
        '_RB_Main_LM
        '
        Me._RB_Main_LM.Location = New System.Drawing.Point(9, 30)
        Me._RB_Main_LM.Name = "_RB_Main_LM"
        Me._RB_Main_LM.Size = New System.Drawing.Size(12, 12)
        Me._RB_Main_LM.TabIndex = 3
        '
        '_RB_Main_RT
        '
        Me._RB_Main_RT.Checked = True
        Me._RB_Main_RT.Location = New System.Drawing.Point(47, 15)
        Me._RB_Main_RT.Name = "_RB_Main_RT"
        Me._RB_Main_RT.Size = New System.Drawing.Size(12, 14)
        Me._RB_Main_RT.TabIndex = 2
        Me._RB_Main_RT.TabStop = True
        '
        '_RB_Main_CT
        '
        Me._RB_Main_CT.Location = New System.Drawing.Point(28, 15)
        Me._RB_Main_CT.Name = "_RB_Main_CT"
        Me._RB_Main_CT.Size = New System.Drawing.Size(12, 14)
        Me._RB_Main_CT.TabIndex = 1
        '
        '_RB_Main_LT
        '
        Me._RB_Main_LT.Location = New System.Drawing.Point(9, 15)
        Me._RB_Main_LT.Name = "_RB_Main_LT"
        Me._RB_Main_LT.Size = New System.Drawing.Size(12, 12)
        Me._RB_Main_LT.TabIndex = 0
        '
        '_GB_Size
        '
        Me._GB_Size.BackColor = System.Drawing.SystemColors.ControlLight
        Me._GB_Size.Controls.Add(Me._RB_Size_Full)
        Me._GB_Size.Controls.Add(Me._RB_Size_Org)
        Me._GB_Size.ForeColor = System.Drawing.Color.Black
        Me._GB_Size.Location = New System.Drawing.Point(2, 65)
        Me._GB_Size.Name = "_GB_Size"
        Me._GB_Size.Size = New System.Drawing.Size(137, 35)
        Me._GB_Size.TabIndex = 3
        Me._GB_Size.TabStop = False
        Me._GB_Size.Text = "画像サイズ"
        '
        '_RB_Size_Full
        '
        Me._RB_Size_Full.AutoSize = True
        Me._RB_Size_Full.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._RB_Size_Full.Location = New System.Drawing.Point(60, 14)
        Me._RB_Size_Full.Name = "_RB_Size_Full"
        Me._RB_Size_Full.Size = New System.Drawing.Size(67, 15)
        Me._RB_Size_Full.TabIndex = 1
        Me._RB_Size_Full.Text = "画面一杯"
        '
        '_RB_Size_Org
        '
        Me._RB_Size_Org.AutoSize = True
        Me._RB_Size_Org.Checked = True
        Me._RB_Size_Org.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._RB_Size_Org.Location = New System.Drawing.Point(5, 14)
        Me._RB_Size_Org.Name = "_RB_Size_Org"
        Me._RB_Size_Org.Size = New System.Drawing.Size(59, 15)
        Me._RB_Size_Org.TabIndex = 0
        Me._RB_Size_Org.TabStop = True
        Me._RB_Size_Org.Text = "ｵﾘｼﾞﾅﾙ"
        '
        '_L01
        '
        Me._L01.AutoSize = True
        Me._L01.BackColor = System.Drawing.SystemColors.ControlLight
        Me._L01.ForeColor = System.Drawing.Color.Black
        Me._L01.Location = New System.Drawing.Point(8, 8)
        Me._L01.Name = "_L01"
        Me._L01.Size = New System.Drawing.Size(33, 12)
        Me._L01.TabIndex = 61
        Me._L01.Text = "ﾀｲﾏｰ"
        '
        '_L02
        '
        Me._L02.AutoSize = True
        Me._L02.BackColor = System.Drawing.SystemColors.ControlLight
        Me._L02.ForeColor = System.Drawing.Color.Black
        Me._L02.Location = New System.Drawing.Point(96, 8)
        Me._L02.Name = "_L02"
        Me._L02.Size = New System.Drawing.Size(17, 12)
        Me._L02.TabIndex = 62
        Me._L02.Text = "秒"
        '
        '_L12
        '
        Me._L12.AutoSize = True
        Me._L12.BackColor = System.Drawing.SystemColors.ControlLight
        Me._L12.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._L12.ForeColor = System.Drawing.Color.Black
        Me._L12.Location = New System.Drawing.Point(181, 7)
        Me._L12.Name = "_L12"
        Me._L12.Size = New System.Drawing.Size(49, 11)
        Me._L12.TabIndex = 71
        Me._L12.Text = "除外文字"
        '
        '_TB_Pass
        '
        Me._TB_Pass.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TB_Pass.Location = New System.Drawing.Point(231, 0)
        Me._TB_Pass.Name = "_TB_Pass"
        Me._TB_Pass.Size = New System.Drawing.Size(28, 23)
        Me._TB_Pass.TabIndex = 21
        '
        '_UD_Time
        '
        Me._UD_Time.AddButtonColor = System.Drawing.Color.Gainsboro
        Me._UD_Time.AllowKeyInput = True
        Me._UD_Time.AutoIncrement = True
        Me._UD_Time.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._UD_Time.BackColor = System.Drawing.SystemColors.Window
        Me._UD_Time.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._UD_Time.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.Head
        Me._UD_Time.DecimalPlaces = 0
        Me._UD_Time.Font = New System.Drawing.Font("MS UI Gothic", 10.0!)
        Me._UD_Time.ForeColor = System.Drawing.SystemColors.WindowText
        Me._UD_Time.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._UD_Time.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_Time.InputType = OzUD.OzUD.EnumInputType.Numeric
        Me._UD_Time.InsertMode = True
        Me._UD_Time.IntDate = 0
        Me._UD_Time.IntTime = 0
        Me._UD_Time.Location = New System.Drawing.Point(41, 4)
        Me._UD_Time.Margin = New System.Windows.Forms.Padding(0)
        Me._UD_Time.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me._UD_Time.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_Time.Name = "_UD_Time"
        Me._UD_Time.PaddingZeroLength = 0
        Me._UD_Time.Preset = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_Time.SelectionColor = System.Drawing.Color.RoyalBlue
        Me._UD_Time.Size = New System.Drawing.Size(55, 21)
        Me._UD_Time.SubButtonColor = System.Drawing.Color.Gray
        Me._UD_Time.TabIndex = 1
        Me._UD_Time.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._UD_Time.ThousandsSeparator = False
        Me._TT.SetToolTip(Me._UD_Time, "自動送りタイマー")
        Me._UD_Time.Value = New Decimal(New Integer() {5, 0, 0, 0})
        Me._UD_Time.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.None
        '
        '_ChkB_Tile
        '
        Me._ChkB_Tile.AutoSize = True
        Me._ChkB_Tile.BackColor = System.Drawing.SystemColors.ControlLight
        Me._ChkB_Tile.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._ChkB_Tile.ForeColor = System.Drawing.Color.Black
        Me._ChkB_Tile.Location = New System.Drawing.Point(182, 75)
        Me._ChkB_Tile.Name = "_ChkB_Tile"
        Me._ChkB_Tile.Size = New System.Drawing.Size(66, 16)
        Me._ChkB_Tile.TabIndex = 72
        Me._ChkB_Tile.Text = "タイリング"
        Me._ChkB_Tile.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._ChkB_Tile.UseVisualStyleBackColor = False
        '
        'FormCfg
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.CancelButton = Me._B_Close
        Me.ClientSize = New System.Drawing.Size(265, 168)
        Me.ControlBox = False
        Me.Controls.Add(Me._ChkB_Tile)
        Me.Controls.Add(Me._B_Close)
        Me.Controls.Add(Me._B_FoldList)
        Me.Controls.Add(Me._TB_Pass)
        Me.Controls.Add(Me._UD_Time)
        Me.Controls.Add(Me._GB_FeedLoc)
        Me.Controls.Add(Me._GB_MainPos)
        Me.Controls.Add(Me._GB_Size)
        Me.Controls.Add(Me._L01)
        Me.Controls.Add(Me._L02)
        Me.Controls.Add(Me._L12)
        Me.Controls.Add(Me._ChkB_MainTop)
        Me.Controls.Add(Me._ChkB_RunStart)
        Me.Controls.Add(Me._ChkB_Cont)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(290, 360)
        Me.Name = "FormCfg"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "設定"
        Me._GB_FeedLoc.ResumeLayout(False)
        Me._GB_FeedLoc.PerformLayout()
        Me._GB_MainPos.ResumeLayout(False)
        Me._GB_Size.ResumeLayout(False)
        Me._GB_Size.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
