<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormFold
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents _B_AddL As System.Windows.Forms.Button
    Friend WithEvents _B_AddM As System.Windows.Forms.Button
    Friend WithEvents _B_DelL As System.Windows.Forms.Button
    Friend WithEvents _B_DelM As System.Windows.Forms.Button
    Friend WithEvents _B_OK As System.Windows.Forms.Button
    Friend WithEvents _GB_Mst As System.Windows.Forms.GroupBox
    Friend WithEvents _LB_Dir As System.Windows.Forms.ListBox
    Friend WithEvents _LB_Master As System.Windows.Forms.ListBox
    Friend WithEvents _L_02 As System.Windows.Forms.Label
    Friend WithEvents _OFDlg As System.Windows.Forms.OpenFileDialog
    Friend WithEvents _TB_Mst As System.Windows.Forms.TextBox

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormFold))
        Me._B_AddL = New System.Windows.Forms.Button
        Me._B_AddM = New System.Windows.Forms.Button
        Me._B_DelL = New System.Windows.Forms.Button
        Me._B_DelM = New System.Windows.Forms.Button
        Me._B_OK = New System.Windows.Forms.Button
        Me._GB_Mst = New System.Windows.Forms.GroupBox
        Me._TB_Mst = New System.Windows.Forms.TextBox
        Me._LB_Master = New System.Windows.Forms.ListBox
        Me._LB_Dir = New System.Windows.Forms.ListBox
        Me._L_02 = New System.Windows.Forms.Label
        Me._OFDlg = New System.Windows.Forms.OpenFileDialog
        Me._TV = New OzDirTV.OzDirTreeView
        Me._GB_Mst.SuspendLayout()
        Me.SuspendLayout()
        '
        '_B_AddL
        '
        Me._B_AddL.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._B_AddL.ForeColor = System.Drawing.Color.Red
        Me._B_AddL.Location = New System.Drawing.Point(151, 230)
        Me._B_AddL.Name = "_B_AddL"
        Me._B_AddL.Size = New System.Drawing.Size(38, 26)
        Me._B_AddL.TabIndex = 11
        Me._B_AddL.Text = "->"
        Me._B_AddL.UseVisualStyleBackColor = True
        '
        '_B_AddM
        '
        Me._B_AddM.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._B_AddM.ForeColor = System.Drawing.Color.Red
        Me._B_AddM.Location = New System.Drawing.Point(58, 118)
        Me._B_AddM.Name = "_B_AddM"
        Me._B_AddM.Size = New System.Drawing.Size(56, 26)
        Me._B_AddM.TabIndex = 2
        Me._B_AddM.Text = "追加"
        Me._B_AddM.UseVisualStyleBackColor = True
        '
        '_B_DelL
        '
        Me._B_DelL.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._B_DelL.ForeColor = System.Drawing.Color.Black
        Me._B_DelL.Location = New System.Drawing.Point(151, 262)
        Me._B_DelL.Name = "_B_DelL"
        Me._B_DelL.Size = New System.Drawing.Size(38, 26)
        Me._B_DelL.TabIndex = 12
        Me._B_DelL.Text = "<-"
        Me._B_DelL.UseVisualStyleBackColor = True
        '
        '_B_DelM
        '
        Me._B_DelM.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._B_DelM.Location = New System.Drawing.Point(120, 118)
        Me._B_DelM.Name = "_B_DelM"
        Me._B_DelM.Size = New System.Drawing.Size(56, 26)
        Me._B_DelM.TabIndex = 4
        Me._B_DelM.Text = "削除"
        Me._B_DelM.UseVisualStyleBackColor = True
        '
        '_B_OK
        '
        Me._B_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._B_OK.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._B_OK.ForeColor = System.Drawing.Color.Black
        Me._B_OK.Location = New System.Drawing.Point(411, 374)
        Me._B_OK.Name = "_B_OK"
        Me._B_OK.Size = New System.Drawing.Size(70, 26)
        Me._B_OK.TabIndex = 20
        Me._B_OK.Text = "閉じる"
        Me._B_OK.UseVisualStyleBackColor = True
        '
        '_GB_Mst
        '
        Me._GB_Mst.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GB_Mst.Controls.Add(Me._TB_Mst)
        Me._GB_Mst.Controls.Add(Me._B_DelM)
        Me._GB_Mst.Controls.Add(Me._B_AddM)
        Me._GB_Mst.Controls.Add(Me._LB_Master)
        Me._GB_Mst.Location = New System.Drawing.Point(5, 2)
        Me._GB_Mst.Name = "_GB_Mst"
        Me._GB_Mst.Size = New System.Drawing.Size(185, 152)
        Me._GB_Mst.TabIndex = 1
        Me._GB_Mst.TabStop = False
        Me._GB_Mst.Text = "ﾏｽﾀｰﾘｽﾄ"
        '
        '_TB_Mst
        '
        Me._TB_Mst.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TB_Mst.Location = New System.Drawing.Point(8, 89)
        Me._TB_Mst.Name = "_TB_Mst"
        Me._TB_Mst.Size = New System.Drawing.Size(167, 23)
        Me._TB_Mst.TabIndex = 1
        '
        '_LB_Master
        '
        Me._LB_Master.FormattingEnabled = True
        Me._LB_Master.IntegralHeight = False
        Me._LB_Master.ItemHeight = 12
        Me._LB_Master.Location = New System.Drawing.Point(7, 13)
        Me._LB_Master.Name = "_LB_Master"
        Me._LB_Master.Size = New System.Drawing.Size(169, 71)
        Me._LB_Master.TabIndex = 0
        '
        '_LB_Dir
        '
        Me._LB_Dir.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._LB_Dir.FormattingEnabled = True
        Me._LB_Dir.IntegralHeight = False
        Me._LB_Dir.ItemHeight = 12
        Me._LB_Dir.Location = New System.Drawing.Point(197, 20)
        Me._LB_Dir.Name = "_LB_Dir"
        Me._LB_Dir.Size = New System.Drawing.Size(285, 347)
        Me._LB_Dir.TabIndex = 13
        '
        '_L_02
        '
        Me._L_02.AutoSize = True
        Me._L_02.Location = New System.Drawing.Point(196, 5)
        Me._L_02.Name = "_L_02"
        Me._L_02.Size = New System.Drawing.Size(64, 12)
        Me._L_02.TabIndex = 8
        Me._L_02.Text = "フォルダ一覧"
        '
        '_OFDlg
        '
        Me._OFDlg.DefaultExt = "exe"
        Me._OFDlg.FileName = "*.exe"
        '
        '_TV
        '
        Me._TV.AllowDrop = True
        Me._TV.CheckBoxes = False
        Me._TV.FullRowSelect = False
        Me._TV.HideSelection = False
        Me._TV.ImageIndex = 0
        Me._TV.ImageKey = ""
        Me._TV.Indent = 19
        Me._TV.ItemHeight = 16
        Me._TV.LabelEdit = False
        Me._TV.LineColor = System.Drawing.Color.Black
        Me._TV.Location = New System.Drawing.Point(5, 160)
        Me._TV.Name = "_TV"
        Me._TV.OzEnableHover = False
        Me._TV.OzEnableThumb = False
        Me._TV.OzEnableZip = False
        Me._TV.OzSelectedDirectory = Nothing
        Me._TV.OzSelectedDrive = "C"
        Me._TV.PathSeparator = "\"
        Me._TV.Scrollable = True
        Me._TV.SelectedImageIndex = 0
        Me._TV.SelectedImageKey = ""
        Me._TV.SelectedNode = Nothing
        Me._TV.ShowLines = True
        Me._TV.ShowNodeToolTips = True
        Me._TV.ShowPlusMinus = True
        Me._TV.ShowRootLines = True
        Me._TV.Size = New System.Drawing.Size(140, 207)
        Me._TV.StateImageList = Nothing
        Me._TV.TabIndex = 21
        Me._TV.TreeViewNodeSorter = Nothing
        '
        'FormFold
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(491, 408)
        Me.Controls.Add(Me._TV)
        Me.Controls.Add(Me._GB_Mst)
        Me.Controls.Add(Me._B_DelL)
        Me.Controls.Add(Me._B_OK)
        Me.Controls.Add(Me._LB_Dir)
        Me.Controls.Add(Me._B_AddL)
        Me.Controls.Add(Me._L_02)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FormFold"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "フォルダリスト設定"
        Me.TopMost = True
        Me._GB_Mst.ResumeLayout(False)
        Me._GB_Mst.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents _TV As OzDirTV.OzDirTreeView
End Class
