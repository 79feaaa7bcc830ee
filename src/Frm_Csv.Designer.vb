<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class Frm_Csv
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
	Public WithEvents Txt_Path As System.Windows.Forms.TextBox
	Public WithEvents Cmd_End As System.Windows.Forms.Button
	Public WithEvents Cmd_Out As System.Windows.Forms.Button
	Public WithEvents Lbl_Path As System.Windows.Forms.Label
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Txt_Path = New System.Windows.Forms.TextBox()
        Me.Cmd_End = New System.Windows.Forms.Button()
        Me.Cmd_Out = New System.Windows.Forms.Button()
        Me.Lbl_Path = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Frm_Csv
        '
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Text = "ＣＳＶ出力"
        Me.ClientSize = New System.Drawing.Size(392, 168)
        Me.ControlBox = False
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "Frm_Csv"
        '
        'Txt_Path
        '
        Me.Txt_Path.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_Path.Size = New System.Drawing.Size(260, 21)
        Me.Txt_Path.Location = New System.Drawing.Point(100, 42)
        Me.Txt_Path.MaxLength = 255
        Me.Txt_Path.TabIndex = 0
        Me.Txt_Path.Name = "Txt_Path"
        '
        'Cmd_End
        '
        Me.Cmd_End.Text = "終了"
        Me.Cmd_End.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Cmd_End.Size = New System.Drawing.Size(73, 33)
        Me.Cmd_End.Location = New System.Drawing.Point(272, 104)
        Me.Cmd_End.TabIndex = 2
        Me.Cmd_End.Name = "Cmd_End"
        '
        'Cmd_Out
        '
        Me.Cmd_Out.Text = "出力"
        Me.Cmd_Out.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Cmd_Out.Size = New System.Drawing.Size(73, 33)
        Me.Cmd_Out.Location = New System.Drawing.Point(176, 104)
        Me.Cmd_Out.TabIndex = 1
        Me.Cmd_Out.Name = "Cmd_Out"
        '
        'Lbl_Path
        '
        Me.Lbl_Path.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Lbl_Path.Text = "出力先"
        Me.Lbl_Path.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lbl_Path.Size = New System.Drawing.Size(60, 17)
        Me.Lbl_Path.Location = New System.Drawing.Point(30, 45)
        Me.Lbl_Path.TabIndex = 3
        Me.Lbl_Path.Name = "Lbl_Path"
        '
        'Frm_Csv
        '
        Me.Controls.Add(Me.Txt_Path)
        Me.Controls.Add(Me.Cmd_End)
        Me.Controls.Add(Me.Cmd_Out)
        Me.Controls.Add(Me.Lbl_Path)
        Me.ResumeLayout(False)
        Me.PerformLayout()

	End Sub
#End Region 
End Class
