Partial Class FormMain
	Inherits System.Windows.Forms.Form

	'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If components IsNot Nothing Then components.Dispose()
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Windows フォーム デザイナーで必要です。
	Private components As System.ComponentModel.IContainer

	Friend WithEvents _B_Exit As System.Windows.Forms.Button
	Friend WithEvents _B_Opt As System.Windows.Forms.Button
	Friend WithEvents _B_Run As System.Windows.Forms.Button
	Friend WithEvents _CMS As System.Windows.Forms.ContextMenuStrip
	Friend WithEvents _Dummy As System.Windows.Forms.ToolStripStatusLabel
	Friend WithEvents _LB_Dir As System.Windows.Forms.ListBox
	Friend WithEvents _LB_File As System.Windows.Forms.ListBox
	Friend WithEvents _MI_End As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents _MI_Reset As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents _MI_Start As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents _MI_Stop As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents _NI As System.Windows.Forms.NotifyIcon
	Friend WithEvents _P1 As System.Windows.Forms.Panel
	Friend WithEvents _Prg As System.Windows.Forms.ToolStripProgressBar
	Friend WithEvents _SC1 As System.Windows.Forms.SplitContainer
	Friend WithEvents _SC2 As System.Windows.Forms.SplitContainer
	Friend WithEvents _Sts As System.Windows.Forms.StatusStrip
	Friend WithEvents _Sts1 As System.Windows.Forms.ToolStripStatusLabel
	Friend WithEvents _Sts2 As System.Windows.Forms.ToolStripStatusLabel
	Friend WithEvents _Sts3 As System.Windows.Forms.ToolStripStatusLabel
	Friend WithEvents _Sts_Dummy As System.Windows.Forms.ToolStripStatusLabel
	Friend WithEvents _Tim As System.Windows.Forms.Timer
	Friend WithEvents _Sep02 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents _MI_Setting As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents _Sep01 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents _TT As System.Windows.Forms.ToolTip
	'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
	'Windows フォーム デザイナーを使用して変更できます。  
	'コード エディターを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMain))
		Me._B_Exit = New System.Windows.Forms.Button
		Me._B_Opt = New System.Windows.Forms.Button
		Me._B_Run = New System.Windows.Forms.Button
		Me._CMS = New System.Windows.Forms.ContextMenuStrip(Me.components)
		Me._MI_Start = New System.Windows.Forms.ToolStripMenuItem
		Me._MI_Stop = New System.Windows.Forms.ToolStripMenuItem
		Me._MI_Reset = New System.Windows.Forms.ToolStripMenuItem
		Me._MI_End = New System.Windows.Forms.ToolStripMenuItem
		Me._Dummy = New System.Windows.Forms.ToolStripStatusLabel
		Me._LB_Dir = New System.Windows.Forms.ListBox
		Me._LB_File = New System.Windows.Forms.ListBox
		Me._NI = New System.Windows.Forms.NotifyIcon(Me.components)
		Me._P1 = New System.Windows.Forms.Panel
		Me._SC1 = New System.Windows.Forms.SplitContainer
		Me._SC2 = New System.Windows.Forms.SplitContainer
		Me._Prg = New System.Windows.Forms.ToolStripProgressBar
		Me._Sts = New System.Windows.Forms.StatusStrip
		Me._Sts1 = New System.Windows.Forms.ToolStripStatusLabel
		Me._Sts2 = New System.Windows.Forms.ToolStripStatusLabel
		Me._Sts3 = New System.Windows.Forms.ToolStripStatusLabel
		Me._Tim = New System.Windows.Forms.Timer(Me.components)
		Me._TT = New System.Windows.Forms.ToolTip(Me.components)
		Me._Sep01 = New System.Windows.Forms.ToolStripSeparator
		Me._Sep02 = New System.Windows.Forms.ToolStripSeparator
		Me._MI_Setting = New System.Windows.Forms.ToolStripMenuItem
		Me._CMS.SuspendLayout()
		Me._P1.SuspendLayout()
		Me._SC1.Panel1.SuspendLayout()
		Me._SC1.Panel2.SuspendLayout()
		Me._SC1.SuspendLayout()
		Me._SC2.Panel1.SuspendLayout()
		Me._SC2.Panel2.SuspendLayout()
		Me._SC2.SuspendLayout()
		Me._Sts.SuspendLayout()
		Me.SuspendLayout()
		'
		'_B_Exit
		'
		Me._B_Exit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me._B_Exit.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me._B_Exit.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me._B_Exit.Font = New System.Drawing.Font("ＭＳ 明朝", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._B_Exit.ForeColor = System.Drawing.Color.Black
		Me._B_Exit.Location = New System.Drawing.Point(125, 2)
		Me._B_Exit.Margin = New System.Windows.Forms.Padding(0)
		Me._B_Exit.Name = "_B_Exit"
		Me._B_Exit.Size = New System.Drawing.Size(28, 22)
		Me._B_Exit.TabIndex = 8
		Me._B_Exit.Text = "終"
		Me._TT.SetToolTip(Me._B_Exit, "ﾌﾟﾛｸﾞﾗﾑの終了")
		Me._B_Exit.UseVisualStyleBackColor = False
		'
		'_B_Opt
		'
		Me._B_Opt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me._B_Opt.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me._B_Opt.Font = New System.Drawing.Font("ＭＳ 明朝", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._B_Opt.ForeColor = System.Drawing.Color.Maroon
		Me._B_Opt.Location = New System.Drawing.Point(97, 2)
		Me._B_Opt.Margin = New System.Windows.Forms.Padding(0)
		Me._B_Opt.Name = "_B_Opt"
		Me._B_Opt.Size = New System.Drawing.Size(28, 22)
		Me._B_Opt.TabIndex = 4
		Me._B_Opt.Text = "設"
		Me._TT.SetToolTip(Me._B_Opt, "設定")
		Me._B_Opt.UseVisualStyleBackColor = False
		'
		'_B_Run
		'
		Me._B_Run.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me._B_Run.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me._B_Run.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._B_Run.ForeColor = System.Drawing.Color.Red
		Me._B_Run.Location = New System.Drawing.Point(2, 2)
		Me._B_Run.Margin = New System.Windows.Forms.Padding(0)
		Me._B_Run.Name = "_B_Run"
		Me._B_Run.Size = New System.Drawing.Size(95, 22)
		Me._B_Run.TabIndex = 7
		Me._B_Run.Text = "始"
		Me._TT.SetToolTip(Me._B_Run, "ｽﾗｲﾄﾞｼｮｰ開始/停止")
		Me._B_Run.UseVisualStyleBackColor = False
		'
		'_CMS
		'
		Me._CMS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._MI_Start, Me._MI_Stop, Me._Sep02, Me._MI_Setting, Me._MI_Reset, Me._Sep01, Me._MI_End})
		Me._CMS.Name = "_CMS"
		Me._CMS.Size = New System.Drawing.Size(153, 148)
		'
		'_MI_Start
		'
		Me._MI_Start.Name = "_MI_Start"
		Me._MI_Start.Size = New System.Drawing.Size(152, 22)
		Me._MI_Start.Text = "開始"
		'
		'_MI_Stop
		'
		Me._MI_Stop.Name = "_MI_Stop"
		Me._MI_Stop.Size = New System.Drawing.Size(152, 22)
		Me._MI_Stop.Text = "停止"
		'
		'_MI_Reset
		'
		Me._MI_Reset.Name = "_MI_Reset"
		Me._MI_Reset.Size = New System.Drawing.Size(152, 22)
		Me._MI_Reset.Text = "フックリセット"
		'
		'_MI_End
		'
		Me._MI_End.Name = "_MI_End"
		Me._MI_End.Size = New System.Drawing.Size(152, 22)
		Me._MI_End.Text = "終了"
		'
		'_Dummy
		'
		Me._Dummy.AutoSize = False
		Me._Dummy.Margin = New System.Windows.Forms.Padding(0)
		Me._Dummy.Name = "_Dummy"
		Me._Dummy.Size = New System.Drawing.Size(1, 16)
		Me._Dummy.Spring = True
		'
		'_LB_Dir
		'
		Me._LB_Dir.Dock = System.Windows.Forms.DockStyle.Fill
		Me._LB_Dir.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._LB_Dir.FormattingEnabled = True
		Me._LB_Dir.IntegralHeight = False
		Me._LB_Dir.Location = New System.Drawing.Point(0, 0)
		Me._LB_Dir.Name = "_LB_Dir"
		Me._LB_Dir.Size = New System.Drawing.Size(113, 153)
		Me._LB_Dir.TabIndex = 10
		'
		'_LB_File
		'
		Me._LB_File.BackColor = System.Drawing.Color.White
		Me._LB_File.Dock = System.Windows.Forms.DockStyle.Fill
		Me._LB_File.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._LB_File.ForeColor = System.Drawing.Color.Black
		Me._LB_File.FormattingEnabled = True
		Me._LB_File.HorizontalScrollbar = True
		Me._LB_File.IntegralHeight = False
		Me._LB_File.Location = New System.Drawing.Point(0, 0)
		Me._LB_File.Name = "_LB_File"
		Me._LB_File.Size = New System.Drawing.Size(153, 127)
		Me._LB_File.TabIndex = 3
		'
		'_NI
		'
		Me._NI.ContextMenuStrip = Me._CMS
		Me._NI.Icon = CType(resources.GetObject("_NI.Icon"), System.Drawing.Icon)
		Me._NI.Text = "おざなりｽﾗｲﾄﾞｼｮｰ"
		'
		'_P1
		'
		Me._P1.BackColor = System.Drawing.Color.Cyan
		Me._P1.Controls.Add(Me._SC1)
		Me._P1.Dock = System.Windows.Forms.DockStyle.Fill
		Me._P1.Location = New System.Drawing.Point(0, 0)
		Me._P1.Name = "_P1"
		Me._P1.Size = New System.Drawing.Size(268, 153)
		Me._P1.TabIndex = 1
		'
		'_SC1
		'
		Me._SC1.BackColor = System.Drawing.SystemColors.Control
		Me._SC1.Dock = System.Windows.Forms.DockStyle.Fill
		Me._SC1.Location = New System.Drawing.Point(0, 0)
		Me._SC1.Margin = New System.Windows.Forms.Padding(0)
		Me._SC1.Name = "_SC1"
		'
		'_SC1.Panel1
		'
		Me._SC1.Panel1.Controls.Add(Me._LB_Dir)
		Me._SC1.Panel1MinSize = 10
		'
		'_SC1.Panel2
		'
		Me._SC1.Panel2.Controls.Add(Me._SC2)
		Me._SC1.Size = New System.Drawing.Size(268, 153)
		Me._SC1.SplitterDistance = 113
		Me._SC1.SplitterWidth = 2
		Me._SC1.TabIndex = 0
		'
		'_SC2
		'
		Me._SC2.BackColor = System.Drawing.SystemColors.Control
		Me._SC2.Dock = System.Windows.Forms.DockStyle.Fill
		Me._SC2.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
		Me._SC2.IsSplitterFixed = True
		Me._SC2.Location = New System.Drawing.Point(0, 0)
		Me._SC2.Margin = New System.Windows.Forms.Padding(0)
		Me._SC2.Name = "_SC2"
		Me._SC2.Orientation = System.Windows.Forms.Orientation.Horizontal
		'
		'_SC2.Panel1
		'
		Me._SC2.Panel1.Controls.Add(Me._B_Run)
		Me._SC2.Panel1.Controls.Add(Me._B_Opt)
		Me._SC2.Panel1.Controls.Add(Me._B_Exit)
		Me._SC2.Panel1MinSize = 2
		'
		'_SC2.Panel2
		'
		Me._SC2.Panel2.Controls.Add(Me._LB_File)
		Me._SC2.Panel2MinSize = 2
		Me._SC2.Size = New System.Drawing.Size(153, 153)
		Me._SC2.SplitterDistance = 25
		Me._SC2.SplitterWidth = 1
		Me._SC2.TabIndex = 0
		'
		'_Prg
		'
		Me._Prg.BackColor = System.Drawing.SystemColors.Control
		Me._Prg.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
		Me._Prg.Name = "_Prg"
		Me._Prg.Size = New System.Drawing.Size(90, 15)
		Me._Prg.Style = System.Windows.Forms.ProgressBarStyle.Continuous
		'
		'_Sts
		'
		Me._Sts.AutoSize = False
		Me._Sts.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._Sts.GripMargin = New System.Windows.Forms.Padding(0)
		Me._Sts.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._Prg, Me._Dummy, Me._Sts1, Me._Sts2, Me._Sts3})
		Me._Sts.Location = New System.Drawing.Point(0, 153)
		Me._Sts.Name = "_Sts"
		Me._Sts.ShowItemToolTips = True
		Me._Sts.Size = New System.Drawing.Size(268, 16)
		Me._Sts.SizingGrip = False
		Me._Sts.TabIndex = 1
		'
		'_Sts1
		'
		Me._Sts1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
		Me._Sts1.AutoSize = False
		Me._Sts1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
		Me._Sts1.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
		Me._Sts1.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
		Me._Sts1.Name = "_Sts1"
		Me._Sts1.Size = New System.Drawing.Size(60, 15)
		Me._Sts1.ToolTipText = "original image size"
		'
		'_Sts2
		'
		Me._Sts2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
		Me._Sts2.AutoSize = False
		Me._Sts2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
		Me._Sts2.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
		Me._Sts2.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
		Me._Sts2.Name = "_Sts2"
		Me._Sts2.Size = New System.Drawing.Size(60, 15)
		Me._Sts2.ToolTipText = "display image size"
		'
		'_Sts3
		'
		Me._Sts3.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
		Me._Sts3.AutoSize = False
		Me._Sts3.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
		Me._Sts3.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
		Me._Sts3.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
		Me._Sts3.Name = "_Sts3"
		Me._Sts3.Size = New System.Drawing.Size(60, 15)
		Me._Sts3.ToolTipText = "current file position / max file numbers"
		'
		'_Sep01
		'
		Me._Sep01.Name = "_Sep01"
		Me._Sep01.Size = New System.Drawing.Size(149, 6)
		'
		'_Sep02
		'
		Me._Sep02.Name = "_Sep02"
		Me._Sep02.Size = New System.Drawing.Size(149, 6)
		'
		'_MI_Setting
		'
		Me._MI_Setting.Name = "_MI_Setting"
		Me._MI_Setting.Size = New System.Drawing.Size(152, 22)
		Me._MI_Setting.Text = "設定"
		'
		'FormMain
		'
		Me.AcceptButton = Me._B_Run
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
		Me.AutoSize = True
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me._B_Exit
		Me.ClientSize = New System.Drawing.Size(268, 169)
		Me.ContextMenuStrip = Me._CMS
		Me.Controls.Add(Me._P1)
		Me.Controls.Add(Me._Sts)
		Me.ForeColor = System.Drawing.Color.Black
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.KeyPreview = True
		Me.MaximizeBox = False
		Me.MinimumSize = New System.Drawing.Size(200, 150)
		Me.Name = "FormMain"
		Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "OzSlideShow"
		Me.TopMost = True
		Me._CMS.ResumeLayout(False)
		Me._P1.ResumeLayout(False)
		Me._SC1.Panel1.ResumeLayout(False)
		Me._SC1.Panel2.ResumeLayout(False)
		Me._SC1.ResumeLayout(False)
		Me._SC2.Panel1.ResumeLayout(False)
		Me._SC2.Panel2.ResumeLayout(False)
		Me._SC2.ResumeLayout(False)
		Me._Sts.ResumeLayout(False)
		Me._Sts.PerformLayout()
		Me.ResumeLayout(False)

	End Sub

End Class
