<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class Frm_Demand
#Region "Windows フォーム デザイナによって生成されたコード "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'この呼び出しは Windows フォーム デザイナで必要です。
		InitializeComponent()
	End Sub
	'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Windows フォーム デザイナで必要です。
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents Txt_Month As System.Windows.Forms.TextBox
	Public WithEvents Cbo_Demand As System.Windows.Forms.ComboBox
	Public WithEvents Txt_Year As System.Windows.Forms.TextBox
	Public WithEvents Cmd_End As System.Windows.Forms.Button
	Public WithEvents Cmd_Reg As System.Windows.Forms.Button
	Public WithEvents Lbl_Month As System.Windows.Forms.Label
	Public WithEvents Lbl_Year As System.Windows.Forms.Label
	Public WithEvents Lbl_Demand As System.Windows.Forms.Label
	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。  
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Frm_Demand))
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Txt_Month = New System.Windows.Forms.TextBox()
        Me.Cbo_Demand = New System.Windows.Forms.ComboBox()
        Me.Txt_Year = New System.Windows.Forms.TextBox()
        Me.Cmd_End = New System.Windows.Forms.Button()
        Me.Cmd_Reg = New System.Windows.Forms.Button()
        Me.Lbl_Month = New System.Windows.Forms.Label()
        Me.Lbl_Year = New System.Windows.Forms.Label()
        Me.Lbl_Demand = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.Active = True
        '
        'Frm_Demand
        '
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Text = "請求月"
        Me.ClientSize = New System.Drawing.Size(392, 168)
        Me.Location = New System.Drawing.Point(10, 29)
        Me.ControlBox = False
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Enabled = True
        Me.KeyPreview = False
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = True
        Me.HelpButton = False
        Me.WindowState = System.Windows.Forms.FormWindowState.Normal
        Me.Name = "Frm_Demand"
        '
        'Txt_Month
        '
        Me.Txt_Month.AutoSize = False
        Me.Txt_Month.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_Month.Size = New System.Drawing.Size(21, 21)
        Me.Txt_Month.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Txt_Month.Location = New System.Drawing.Point(232, 42)
        Me.Txt_Month.MaxLength = 5
        Me.Txt_Month.TabIndex = 2
        Me.Txt_Month.Text = "NN"
        Me.Txt_Month.AcceptsReturn = True
        Me.Txt_Month.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.Txt_Month.BackColor = System.Drawing.SystemColors.Window
        Me.Txt_Month.CausesValidation = True
        Me.Txt_Month.Enabled = True
        Me.Txt_Month.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Txt_Month.HideSelection = True
        Me.Txt_Month.ReadOnly = False
        Me.Txt_Month.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Txt_Month.MultiLine = False
        Me.Txt_Month.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Txt_Month.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.Txt_Month.TabStop = True
        Me.Txt_Month.Visible = True
        Me.Txt_Month.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Txt_Month.Name = "Txt_Month"
        '
        'Cbo_Demand
        '
        Me.Cbo_Demand.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Cbo_Demand.Size = New System.Drawing.Size(73, 21)
        Me.Cbo_Demand.Location = New System.Drawing.Point(116, 42)
        Me.Cbo_Demand.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbo_Demand.TabIndex = 0
        Me.Cbo_Demand.BackColor = System.Drawing.SystemColors.Window
        Me.Cbo_Demand.CausesValidation = True
        Me.Cbo_Demand.Enabled = True
        Me.Cbo_Demand.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Cbo_Demand.IntegralHeight = True
        Me.Cbo_Demand.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cbo_Demand.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cbo_Demand.Sorted = False
        Me.Cbo_Demand.TabStop = True
        Me.Cbo_Demand.Visible = True
        Me.Cbo_Demand.Name = "Cbo_Demand"
        '
        'Txt_Year
        '
        Me.Txt_Year.AutoSize = False
        Me.Txt_Year.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_Year.Size = New System.Drawing.Size(21, 21)
        Me.Txt_Year.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Txt_Year.Location = New System.Drawing.Point(190, 42)
        Me.Txt_Year.MaxLength = 5
        Me.Txt_Year.TabIndex = 1
        Me.Txt_Year.Text = "NN"
        Me.Txt_Year.AcceptsReturn = True
        Me.Txt_Year.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.Txt_Year.BackColor = System.Drawing.SystemColors.Window
        Me.Txt_Year.CausesValidation = True
        Me.Txt_Year.Enabled = True
        Me.Txt_Year.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Txt_Year.HideSelection = True
        Me.Txt_Year.ReadOnly = False
        Me.Txt_Year.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Txt_Year.MultiLine = False
        Me.Txt_Year.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Txt_Year.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.Txt_Year.TabStop = True
        Me.Txt_Year.Visible = True
        Me.Txt_Year.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Txt_Year.Name = "Txt_Year"
        '
        'Cmd_End
        '
        Me.Cmd_End.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Cmd_End.Text = "終了"
        Me.Cmd_End.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Cmd_End.Size = New System.Drawing.Size(73, 33)
        Me.Cmd_End.Location = New System.Drawing.Point(272, 104)
        Me.Cmd_End.TabIndex = 4
        Me.Cmd_End.BackColor = System.Drawing.SystemColors.Control
        Me.Cmd_End.CausesValidation = True
        Me.Cmd_End.Enabled = True
        Me.Cmd_End.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cmd_End.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cmd_End.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cmd_End.TabStop = True
        Me.Cmd_End.Name = "Cmd_End"
        '
        'Cmd_Reg
        '
        Me.Cmd_Reg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Cmd_Reg.Text = "登録"
        Me.Cmd_Reg.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Cmd_Reg.Size = New System.Drawing.Size(73, 33)
        Me.Cmd_Reg.Location = New System.Drawing.Point(176, 104)
        Me.Cmd_Reg.TabIndex = 3
        Me.Cmd_Reg.BackColor = System.Drawing.SystemColors.Control
        Me.Cmd_Reg.CausesValidation = True
        Me.Cmd_Reg.Enabled = True
        Me.Cmd_Reg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cmd_Reg.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cmd_Reg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cmd_Reg.TabStop = True
        Me.Cmd_Reg.Name = "Cmd_Reg"
        '
        'Lbl_Month
        '
        Me.Lbl_Month.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Lbl_Month.Text = "月"
        Me.Lbl_Month.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lbl_Month.Size = New System.Drawing.Size(23, 17)
        Me.Lbl_Month.Location = New System.Drawing.Point(247, 45)
        Me.Lbl_Month.TabIndex = 7
        Me.Lbl_Month.BackColor = System.Drawing.SystemColors.Control
        Me.Lbl_Month.Enabled = True
        Me.Lbl_Month.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbl_Month.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbl_Month.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lbl_Month.UseMnemonic = True
        Me.Lbl_Month.Visible = True
        Me.Lbl_Month.AutoSize = False
        Me.Lbl_Month.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Lbl_Month.Name = "Lbl_Month"
        '
        'Lbl_Year
        '
        Me.Lbl_Year.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Lbl_Year.Text = "年"
        Me.Lbl_Year.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lbl_Year.Size = New System.Drawing.Size(23, 17)
        Me.Lbl_Year.Location = New System.Drawing.Point(204, 45)
        Me.Lbl_Year.TabIndex = 6
        Me.Lbl_Year.BackColor = System.Drawing.SystemColors.Control
        Me.Lbl_Year.Enabled = True
        Me.Lbl_Year.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbl_Year.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbl_Year.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lbl_Year.UseMnemonic = True
        Me.Lbl_Year.Visible = True
        Me.Lbl_Year.AutoSize = False
        Me.Lbl_Year.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Lbl_Year.Name = "Lbl_Year"
        '
        'Lbl_Demand
        '
        Me.Lbl_Demand.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Lbl_Demand.Text = "請求月"
        Me.Lbl_Demand.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lbl_Demand.Size = New System.Drawing.Size(45, 17)
        Me.Lbl_Demand.Location = New System.Drawing.Point(60, 45)
        Me.Lbl_Demand.TabIndex = 5
        Me.Lbl_Demand.BackColor = System.Drawing.SystemColors.Control
        Me.Lbl_Demand.Enabled = True
        Me.Lbl_Demand.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbl_Demand.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbl_Demand.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lbl_Demand.UseMnemonic = True
        Me.Lbl_Demand.Visible = True
        Me.Lbl_Demand.AutoSize = False
        Me.Lbl_Demand.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Lbl_Demand.Name = "Lbl_Demand"
        '
        'Frm_Demand
        '
        Me.Controls.Add(Me.Txt_Month)
        Me.Controls.Add(Me.Cbo_Demand)
        Me.Controls.Add(Me.Txt_Year)
        Me.Controls.Add(Me.Cmd_End)
        Me.Controls.Add(Me.Cmd_Reg)
        Me.Controls.Add(Me.Lbl_Month)
        Me.Controls.Add(Me.Lbl_Year)
        Me.Controls.Add(Me.Lbl_Demand)
        Me.ResumeLayout(False)
        Me.PerformLayout()

	End Sub
#End Region 
End Class
