<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Frm_SubEntry
#Region "Windows フォーム デザイナで生成されたコード "
    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub
    'Form は Dispose をオーバーライドしてコンポーネント一覧をクリーンアップします。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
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
    Public WithEvents _Txt_edaban_9 As System.Windows.Forms.TextBox
    Public WithEvents _Txt_edaban_8 As System.Windows.Forms.TextBox
    Public WithEvents _Txt_edaban_7 As System.Windows.Forms.TextBox
    Public WithEvents _Txt_edaban_6 As System.Windows.Forms.TextBox
    Public WithEvents _Txt_edaban_5 As System.Windows.Forms.TextBox
    Public WithEvents _Txt_edaban_4 As System.Windows.Forms.TextBox
    Public WithEvents _Txt_edaban_3 As System.Windows.Forms.TextBox
    Public WithEvents _Txt_edaban_2 As System.Windows.Forms.TextBox
    Public WithEvents _Txt_edaban_1 As System.Windows.Forms.TextBox
    Public WithEvents _Txt_edaban_0 As System.Windows.Forms.TextBox
    Public WithEvents Cmd_modoru As System.Windows.Forms.Button
    Public WithEvents Cmd_tuika As System.Windows.Forms.Button
    Public WithEvents _Txt_simei_0 As System.Windows.Forms.TextBox
    Public WithEvents _Txt_hoken_0 As System.Windows.Forms.TextBox
    Public WithEvents _Txt_goukei_0 As System.Windows.Forms.TextBox
    Public WithEvents _Txt_jiko_0 As System.Windows.Forms.TextBox
    Public WithEvents _Txt_simei_1 As System.Windows.Forms.TextBox
    Public WithEvents _Txt_hoken_1 As System.Windows.Forms.TextBox
    Public WithEvents _Txt_goukei_1 As System.Windows.Forms.TextBox
    Public WithEvents _Txt_jiko_1 As System.Windows.Forms.TextBox
    Public WithEvents _Txt_simei_2 As System.Windows.Forms.TextBox
    Public WithEvents _Txt_hoken_2 As System.Windows.Forms.TextBox
    Public WithEvents _Txt_goukei_2 As System.Windows.Forms.TextBox
    Public WithEvents _Txt_jiko_2 As System.Windows.Forms.TextBox
    Public WithEvents _Txt_simei_3 As System.Windows.Forms.TextBox
    Public WithEvents _Txt_hoken_3 As System.Windows.Forms.TextBox
    Public WithEvents _Txt_goukei_3 As System.Windows.Forms.TextBox
    Public WithEvents _Txt_jiko_3 As System.Windows.Forms.TextBox
    Public WithEvents _Txt_simei_4 As System.Windows.Forms.TextBox
    Public WithEvents _Txt_hoken_4 As System.Windows.Forms.TextBox
    Public WithEvents _Txt_goukei_4 As System.Windows.Forms.TextBox
    Public WithEvents _Txt_jiko_4 As System.Windows.Forms.TextBox
    Public WithEvents _Txt_simei_5 As System.Windows.Forms.TextBox
    Public WithEvents _Txt_hoken_5 As System.Windows.Forms.TextBox
    Public WithEvents _Txt_goukei_5 As System.Windows.Forms.TextBox
    Public WithEvents _Txt_jiko_5 As System.Windows.Forms.TextBox
    Public WithEvents _Txt_simei_6 As System.Windows.Forms.TextBox
    Public WithEvents _Txt_hoken_6 As System.Windows.Forms.TextBox
    Public WithEvents _Txt_goukei_6 As System.Windows.Forms.TextBox
    Public WithEvents _Txt_jiko_6 As System.Windows.Forms.TextBox
    Public WithEvents _Txt_simei_7 As System.Windows.Forms.TextBox
    Public WithEvents _Txt_hoken_7 As System.Windows.Forms.TextBox
    Public WithEvents _Txt_goukei_7 As System.Windows.Forms.TextBox
    Public WithEvents _Txt_jiko_7 As System.Windows.Forms.TextBox
    Public WithEvents _Txt_simei_8 As System.Windows.Forms.TextBox
    Public WithEvents _Txt_hoken_8 As System.Windows.Forms.TextBox
    Public WithEvents _Txt_goukei_8 As System.Windows.Forms.TextBox
    Public WithEvents _Txt_jiko_8 As System.Windows.Forms.TextBox
    Public WithEvents _Txt_simei_9 As System.Windows.Forms.TextBox
    Public WithEvents _Txt_hoken_9 As System.Windows.Forms.TextBox
    Public WithEvents _Txt_goukei_9 As System.Windows.Forms.TextBox
    Public WithEvents _Txt_jiko_9 As System.Windows.Forms.TextBox
    Public WithEvents Frame1 As System.Windows.Forms.Panel
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Txt_edaban As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents Txt_goukei As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents Txt_hoken As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents Txt_jiko As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents Txt_simei As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    '注意: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Frm_SubEntry))
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._Txt_edaban_9 = New System.Windows.Forms.TextBox
        Me._Txt_edaban_8 = New System.Windows.Forms.TextBox
        Me._Txt_edaban_7 = New System.Windows.Forms.TextBox
        Me._Txt_edaban_6 = New System.Windows.Forms.TextBox
        Me._Txt_edaban_5 = New System.Windows.Forms.TextBox
        Me._Txt_edaban_4 = New System.Windows.Forms.TextBox
        Me._Txt_edaban_3 = New System.Windows.Forms.TextBox
        Me._Txt_edaban_2 = New System.Windows.Forms.TextBox
        Me._Txt_edaban_1 = New System.Windows.Forms.TextBox
        Me._Txt_edaban_0 = New System.Windows.Forms.TextBox
        Me.Cmd_modoru = New System.Windows.Forms.Button
        Me.Cmd_tuika = New System.Windows.Forms.Button
        Me.Frame1 = New System.Windows.Forms.Panel
        Me._Txt_simei_0 = New System.Windows.Forms.TextBox
        Me._Txt_hoken_0 = New System.Windows.Forms.TextBox
        Me._Txt_goukei_0 = New System.Windows.Forms.TextBox
        Me._Txt_jiko_0 = New System.Windows.Forms.TextBox
        Me._Txt_simei_1 = New System.Windows.Forms.TextBox
        Me._Txt_hoken_1 = New System.Windows.Forms.TextBox
        Me._Txt_goukei_1 = New System.Windows.Forms.TextBox
        Me._Txt_jiko_1 = New System.Windows.Forms.TextBox
        Me._Txt_simei_2 = New System.Windows.Forms.TextBox
        Me._Txt_hoken_2 = New System.Windows.Forms.TextBox
        Me._Txt_goukei_2 = New System.Windows.Forms.TextBox
        Me._Txt_jiko_2 = New System.Windows.Forms.TextBox
        Me._Txt_simei_3 = New System.Windows.Forms.TextBox
        Me._Txt_hoken_3 = New System.Windows.Forms.TextBox
        Me._Txt_goukei_3 = New System.Windows.Forms.TextBox
        Me._Txt_jiko_3 = New System.Windows.Forms.TextBox
        Me._Txt_simei_4 = New System.Windows.Forms.TextBox
        Me._Txt_hoken_4 = New System.Windows.Forms.TextBox
        Me._Txt_goukei_4 = New System.Windows.Forms.TextBox
        Me._Txt_jiko_4 = New System.Windows.Forms.TextBox
        Me._Txt_simei_5 = New System.Windows.Forms.TextBox
        Me._Txt_hoken_5 = New System.Windows.Forms.TextBox
        Me._Txt_goukei_5 = New System.Windows.Forms.TextBox
        Me._Txt_jiko_5 = New System.Windows.Forms.TextBox
        Me._Txt_simei_6 = New System.Windows.Forms.TextBox
        Me._Txt_hoken_6 = New System.Windows.Forms.TextBox
        Me._Txt_goukei_6 = New System.Windows.Forms.TextBox
        Me._Txt_jiko_6 = New System.Windows.Forms.TextBox
        Me._Txt_simei_7 = New System.Windows.Forms.TextBox
        Me._Txt_hoken_7 = New System.Windows.Forms.TextBox
        Me._Txt_goukei_7 = New System.Windows.Forms.TextBox
        Me._Txt_jiko_7 = New System.Windows.Forms.TextBox
        Me._Txt_simei_8 = New System.Windows.Forms.TextBox
        Me._Txt_hoken_8 = New System.Windows.Forms.TextBox
        Me._Txt_goukei_8 = New System.Windows.Forms.TextBox
        Me._Txt_jiko_8 = New System.Windows.Forms.TextBox
        Me._Txt_simei_9 = New System.Windows.Forms.TextBox
        Me._Txt_hoken_9 = New System.Windows.Forms.TextBox
        Me._Txt_goukei_9 = New System.Windows.Forms.TextBox
        Me._Txt_jiko_9 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Txt_edaban = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.Txt_goukei = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.Txt_hoken = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.Txt_jiko = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.Txt_simei = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        Me.ToolTip1.Active = True
        CType(Me.Txt_edaban, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Txt_goukei, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Txt_hoken, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Txt_jiko, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Txt_simei, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Text = "参照"
        Me.ClientSize = New System.Drawing.Size(452, 342)
        Me.Location = New System.Drawing.Point(4, 23)
        Me.ControlBox = False
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.Enabled = True
        Me.KeyPreview = False
        Me.MaximizeBox = True
        Me.MinimizeBox = True
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = True
        Me.HelpButton = False
        Me.WindowState = System.Windows.Forms.FormWindowState.Normal
        Me.Name = "Frm_SubEntry"
        Me._Txt_edaban_9.AutoSize = False
        Me._Txt_edaban_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._Txt_edaban_9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._Txt_edaban_9.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Txt_edaban_9.Size = New System.Drawing.Size(46, 21)
        Me._Txt_edaban_9.Location = New System.Drawing.Point(8, 248)
        Me._Txt_edaban_9.ReadOnly = True
        Me._Txt_edaban_9.TabIndex = 16
        Me._Txt_edaban_9.AcceptsReturn = True
        Me._Txt_edaban_9.CausesValidation = True
        Me._Txt_edaban_9.Enabled = True
        Me._Txt_edaban_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Txt_edaban_9.HideSelection = True
        Me._Txt_edaban_9.MaxLength = 0
        Me._Txt_edaban_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txt_edaban_9.Multiline = False
        Me._Txt_edaban_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txt_edaban_9.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me._Txt_edaban_9.TabStop = True
        Me._Txt_edaban_9.Visible = True
        Me._Txt_edaban_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._Txt_edaban_9.Name = "_Txt_edaban_9"
        Me._Txt_edaban_8.AutoSize = False
        Me._Txt_edaban_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._Txt_edaban_8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._Txt_edaban_8.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Txt_edaban_8.Size = New System.Drawing.Size(46, 21)
        Me._Txt_edaban_8.Location = New System.Drawing.Point(8, 224)
        Me._Txt_edaban_8.ReadOnly = True
        Me._Txt_edaban_8.TabIndex = 15
        Me._Txt_edaban_8.AcceptsReturn = True
        Me._Txt_edaban_8.CausesValidation = True
        Me._Txt_edaban_8.Enabled = True
        Me._Txt_edaban_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Txt_edaban_8.HideSelection = True
        Me._Txt_edaban_8.MaxLength = 0
        Me._Txt_edaban_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txt_edaban_8.Multiline = False
        Me._Txt_edaban_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txt_edaban_8.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me._Txt_edaban_8.TabStop = True
        Me._Txt_edaban_8.Visible = True
        Me._Txt_edaban_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._Txt_edaban_8.Name = "_Txt_edaban_8"
        Me._Txt_edaban_7.AutoSize = False
        Me._Txt_edaban_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._Txt_edaban_7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._Txt_edaban_7.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Txt_edaban_7.Size = New System.Drawing.Size(46, 21)
        Me._Txt_edaban_7.Location = New System.Drawing.Point(8, 200)
        Me._Txt_edaban_7.ReadOnly = True
        Me._Txt_edaban_7.TabIndex = 14
        Me._Txt_edaban_7.AcceptsReturn = True
        Me._Txt_edaban_7.CausesValidation = True
        Me._Txt_edaban_7.Enabled = True
        Me._Txt_edaban_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Txt_edaban_7.HideSelection = True
        Me._Txt_edaban_7.MaxLength = 0
        Me._Txt_edaban_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txt_edaban_7.Multiline = False
        Me._Txt_edaban_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txt_edaban_7.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me._Txt_edaban_7.TabStop = True
        Me._Txt_edaban_7.Visible = True
        Me._Txt_edaban_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._Txt_edaban_7.Name = "_Txt_edaban_7"
        Me._Txt_edaban_6.AutoSize = False
        Me._Txt_edaban_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._Txt_edaban_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._Txt_edaban_6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Txt_edaban_6.Size = New System.Drawing.Size(46, 21)
        Me._Txt_edaban_6.Location = New System.Drawing.Point(8, 176)
        Me._Txt_edaban_6.ReadOnly = True
        Me._Txt_edaban_6.TabIndex = 13
        Me._Txt_edaban_6.AcceptsReturn = True
        Me._Txt_edaban_6.CausesValidation = True
        Me._Txt_edaban_6.Enabled = True
        Me._Txt_edaban_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Txt_edaban_6.HideSelection = True
        Me._Txt_edaban_6.MaxLength = 0
        Me._Txt_edaban_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txt_edaban_6.Multiline = False
        Me._Txt_edaban_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txt_edaban_6.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me._Txt_edaban_6.TabStop = True
        Me._Txt_edaban_6.Visible = True
        Me._Txt_edaban_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._Txt_edaban_6.Name = "_Txt_edaban_6"
        Me._Txt_edaban_5.AutoSize = False
        Me._Txt_edaban_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._Txt_edaban_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._Txt_edaban_5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Txt_edaban_5.Size = New System.Drawing.Size(46, 21)
        Me._Txt_edaban_5.Location = New System.Drawing.Point(8, 152)
        Me._Txt_edaban_5.ReadOnly = True
        Me._Txt_edaban_5.TabIndex = 12
        Me._Txt_edaban_5.AcceptsReturn = True
        Me._Txt_edaban_5.CausesValidation = True
        Me._Txt_edaban_5.Enabled = True
        Me._Txt_edaban_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Txt_edaban_5.HideSelection = True
        Me._Txt_edaban_5.MaxLength = 0
        Me._Txt_edaban_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txt_edaban_5.Multiline = False
        Me._Txt_edaban_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txt_edaban_5.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me._Txt_edaban_5.TabStop = True
        Me._Txt_edaban_5.Visible = True
        Me._Txt_edaban_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._Txt_edaban_5.Name = "_Txt_edaban_5"
        Me._Txt_edaban_4.AutoSize = False
        Me._Txt_edaban_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._Txt_edaban_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._Txt_edaban_4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Txt_edaban_4.Size = New System.Drawing.Size(46, 21)
        Me._Txt_edaban_4.Location = New System.Drawing.Point(8, 128)
        Me._Txt_edaban_4.ReadOnly = True
        Me._Txt_edaban_4.TabIndex = 11
        Me._Txt_edaban_4.AcceptsReturn = True
        Me._Txt_edaban_4.CausesValidation = True
        Me._Txt_edaban_4.Enabled = True
        Me._Txt_edaban_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Txt_edaban_4.HideSelection = True
        Me._Txt_edaban_4.MaxLength = 0
        Me._Txt_edaban_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txt_edaban_4.Multiline = False
        Me._Txt_edaban_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txt_edaban_4.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me._Txt_edaban_4.TabStop = True
        Me._Txt_edaban_4.Visible = True
        Me._Txt_edaban_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._Txt_edaban_4.Name = "_Txt_edaban_4"
        Me._Txt_edaban_3.AutoSize = False
        Me._Txt_edaban_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._Txt_edaban_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._Txt_edaban_3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Txt_edaban_3.Size = New System.Drawing.Size(46, 21)
        Me._Txt_edaban_3.Location = New System.Drawing.Point(8, 104)
        Me._Txt_edaban_3.ReadOnly = True
        Me._Txt_edaban_3.TabIndex = 10
        Me._Txt_edaban_3.AcceptsReturn = True
        Me._Txt_edaban_3.CausesValidation = True
        Me._Txt_edaban_3.Enabled = True
        Me._Txt_edaban_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Txt_edaban_3.HideSelection = True
        Me._Txt_edaban_3.MaxLength = 0
        Me._Txt_edaban_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txt_edaban_3.Multiline = False
        Me._Txt_edaban_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txt_edaban_3.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me._Txt_edaban_3.TabStop = True
        Me._Txt_edaban_3.Visible = True
        Me._Txt_edaban_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._Txt_edaban_3.Name = "_Txt_edaban_3"
        Me._Txt_edaban_2.AutoSize = False
        Me._Txt_edaban_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._Txt_edaban_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._Txt_edaban_2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Txt_edaban_2.Size = New System.Drawing.Size(46, 21)
        Me._Txt_edaban_2.Location = New System.Drawing.Point(8, 80)
        Me._Txt_edaban_2.ReadOnly = True
        Me._Txt_edaban_2.TabIndex = 9
        Me._Txt_edaban_2.AcceptsReturn = True
        Me._Txt_edaban_2.CausesValidation = True
        Me._Txt_edaban_2.Enabled = True
        Me._Txt_edaban_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Txt_edaban_2.HideSelection = True
        Me._Txt_edaban_2.MaxLength = 0
        Me._Txt_edaban_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txt_edaban_2.Multiline = False
        Me._Txt_edaban_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txt_edaban_2.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me._Txt_edaban_2.TabStop = True
        Me._Txt_edaban_2.Visible = True
        Me._Txt_edaban_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._Txt_edaban_2.Name = "_Txt_edaban_2"
        Me._Txt_edaban_1.AutoSize = False
        Me._Txt_edaban_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._Txt_edaban_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._Txt_edaban_1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Txt_edaban_1.Size = New System.Drawing.Size(46, 21)
        Me._Txt_edaban_1.Location = New System.Drawing.Point(8, 56)
        Me._Txt_edaban_1.ReadOnly = True
        Me._Txt_edaban_1.TabIndex = 8
        Me._Txt_edaban_1.AcceptsReturn = True
        Me._Txt_edaban_1.CausesValidation = True
        Me._Txt_edaban_1.Enabled = True
        Me._Txt_edaban_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Txt_edaban_1.HideSelection = True
        Me._Txt_edaban_1.MaxLength = 0
        Me._Txt_edaban_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txt_edaban_1.Multiline = False
        Me._Txt_edaban_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txt_edaban_1.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me._Txt_edaban_1.TabStop = True
        Me._Txt_edaban_1.Visible = True
        Me._Txt_edaban_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._Txt_edaban_1.Name = "_Txt_edaban_1"
        Me._Txt_edaban_0.AutoSize = False
        Me._Txt_edaban_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._Txt_edaban_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._Txt_edaban_0.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Txt_edaban_0.Size = New System.Drawing.Size(46, 21)
        Me._Txt_edaban_0.Location = New System.Drawing.Point(8, 32)
        Me._Txt_edaban_0.ReadOnly = True
        Me._Txt_edaban_0.TabIndex = 3
        Me._Txt_edaban_0.AcceptsReturn = True
        Me._Txt_edaban_0.CausesValidation = True
        Me._Txt_edaban_0.Enabled = True
        Me._Txt_edaban_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Txt_edaban_0.HideSelection = True
        Me._Txt_edaban_0.MaxLength = 0
        Me._Txt_edaban_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txt_edaban_0.Multiline = False
        Me._Txt_edaban_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txt_edaban_0.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me._Txt_edaban_0.TabStop = True
        Me._Txt_edaban_0.Visible = True
        Me._Txt_edaban_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._Txt_edaban_0.Name = "_Txt_edaban_0"
        Me.Cmd_modoru.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Cmd_modoru.Text = "戻る"
        Me.Cmd_modoru.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Cmd_modoru.Size = New System.Drawing.Size(73, 33)
        Me.Cmd_modoru.Location = New System.Drawing.Point(336, 296)
        Me.Cmd_modoru.TabIndex = 1
        Me.Cmd_modoru.BackColor = System.Drawing.SystemColors.Control
        Me.Cmd_modoru.CausesValidation = True
        Me.Cmd_modoru.Enabled = True
        Me.Cmd_modoru.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cmd_modoru.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cmd_modoru.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cmd_modoru.TabStop = True
        Me.Cmd_modoru.Name = "Cmd_modoru"
        Me.Cmd_tuika.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Cmd_tuika.Text = "追加"
        Me.Cmd_tuika.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Cmd_tuika.Size = New System.Drawing.Size(81, 33)
        Me.Cmd_tuika.Location = New System.Drawing.Point(232, 296)
        Me.Cmd_tuika.TabIndex = 0
        Me.Cmd_tuika.BackColor = System.Drawing.SystemColors.Control
        Me.Cmd_tuika.CausesValidation = True
        Me.Cmd_tuika.Enabled = True
        Me.Cmd_tuika.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cmd_tuika.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cmd_tuika.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cmd_tuika.TabStop = True
        Me.Cmd_tuika.Name = "Cmd_tuika"
        Me.Frame1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Frame1.Enabled = False
        Me.Frame1.Size = New System.Drawing.Size(393, 249)
        Me.Frame1.Location = New System.Drawing.Point(56, 32)
        Me.Frame1.TabIndex = 17
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Visible = True
        Me.Frame1.Name = "Frame1"
        Me._Txt_simei_0.AutoSize = False
        Me._Txt_simei_0.BackColor = System.Drawing.SystemColors.ControlLight
        Me._Txt_simei_0.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Txt_simei_0.ForeColor = System.Drawing.Color.Black
        Me._Txt_simei_0.Size = New System.Drawing.Size(129, 21)
        Me._Txt_simei_0.Location = New System.Drawing.Point(0, 0)
        Me._Txt_simei_0.ReadOnly = True
        Me._Txt_simei_0.TabIndex = 57
        Me._Txt_simei_0.Visible = False
        Me._Txt_simei_0.AcceptsReturn = True
        Me._Txt_simei_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me._Txt_simei_0.CausesValidation = True
        Me._Txt_simei_0.Enabled = True
        Me._Txt_simei_0.HideSelection = True
        Me._Txt_simei_0.MaxLength = 0
        Me._Txt_simei_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txt_simei_0.Multiline = False
        Me._Txt_simei_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txt_simei_0.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me._Txt_simei_0.TabStop = True
        Me._Txt_simei_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Txt_simei_0.Name = "_Txt_simei_0"
        Me._Txt_hoken_0.AutoSize = False
        Me._Txt_hoken_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._Txt_hoken_0.BackColor = System.Drawing.SystemColors.ControlLight
        Me._Txt_hoken_0.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Txt_hoken_0.ForeColor = System.Drawing.Color.Black
        Me._Txt_hoken_0.Size = New System.Drawing.Size(81, 21)
        Me._Txt_hoken_0.Location = New System.Drawing.Point(128, 0)
        Me._Txt_hoken_0.ReadOnly = True
        Me._Txt_hoken_0.TabIndex = 56
        Me._Txt_hoken_0.AcceptsReturn = True
        Me._Txt_hoken_0.CausesValidation = True
        Me._Txt_hoken_0.Enabled = True
        Me._Txt_hoken_0.HideSelection = True
        Me._Txt_hoken_0.MaxLength = 0
        Me._Txt_hoken_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txt_hoken_0.Multiline = False
        Me._Txt_hoken_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txt_hoken_0.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me._Txt_hoken_0.TabStop = True
        Me._Txt_hoken_0.Visible = True
        Me._Txt_hoken_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Txt_hoken_0.Name = "_Txt_hoken_0"
        Me._Txt_goukei_0.AutoSize = False
        Me._Txt_goukei_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._Txt_goukei_0.BackColor = System.Drawing.SystemColors.ControlLight
        Me._Txt_goukei_0.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Txt_goukei_0.ForeColor = System.Drawing.Color.Black
        Me._Txt_goukei_0.Size = New System.Drawing.Size(73, 21)
        Me._Txt_goukei_0.Location = New System.Drawing.Point(208, 0)
        Me._Txt_goukei_0.ReadOnly = True
        Me._Txt_goukei_0.TabIndex = 55
        Me._Txt_goukei_0.AcceptsReturn = True
        Me._Txt_goukei_0.CausesValidation = True
        Me._Txt_goukei_0.Enabled = True
        Me._Txt_goukei_0.HideSelection = True
        Me._Txt_goukei_0.MaxLength = 0
        Me._Txt_goukei_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txt_goukei_0.Multiline = False
        Me._Txt_goukei_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txt_goukei_0.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me._Txt_goukei_0.TabStop = True
        Me._Txt_goukei_0.Visible = True
        Me._Txt_goukei_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Txt_goukei_0.Name = "_Txt_goukei_0"
        Me._Txt_jiko_0.AutoSize = False
        Me._Txt_jiko_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._Txt_jiko_0.BackColor = System.Drawing.SystemColors.ControlLight
        Me._Txt_jiko_0.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Txt_jiko_0.ForeColor = System.Drawing.Color.Black
        Me._Txt_jiko_0.Size = New System.Drawing.Size(105, 21)
        Me._Txt_jiko_0.Location = New System.Drawing.Point(280, 0)
        Me._Txt_jiko_0.ReadOnly = True
        Me._Txt_jiko_0.TabIndex = 54
        Me._Txt_jiko_0.AcceptsReturn = True
        Me._Txt_jiko_0.CausesValidation = True
        Me._Txt_jiko_0.Enabled = True
        Me._Txt_jiko_0.HideSelection = True
        Me._Txt_jiko_0.MaxLength = 0
        Me._Txt_jiko_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txt_jiko_0.Multiline = False
        Me._Txt_jiko_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txt_jiko_0.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me._Txt_jiko_0.TabStop = True
        Me._Txt_jiko_0.Visible = True
        Me._Txt_jiko_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Txt_jiko_0.Name = "_Txt_jiko_0"
        Me._Txt_simei_1.AutoSize = False
        Me._Txt_simei_1.BackColor = System.Drawing.SystemColors.ControlLight
        Me._Txt_simei_1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Txt_simei_1.ForeColor = System.Drawing.Color.Black
        Me._Txt_simei_1.Size = New System.Drawing.Size(129, 21)
        Me._Txt_simei_1.Location = New System.Drawing.Point(0, 24)
        Me._Txt_simei_1.ReadOnly = True
        Me._Txt_simei_1.TabIndex = 53
        Me._Txt_simei_1.Visible = False
        Me._Txt_simei_1.AcceptsReturn = True
        Me._Txt_simei_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me._Txt_simei_1.CausesValidation = True
        Me._Txt_simei_1.Enabled = True
        Me._Txt_simei_1.HideSelection = True
        Me._Txt_simei_1.MaxLength = 0
        Me._Txt_simei_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txt_simei_1.Multiline = False
        Me._Txt_simei_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txt_simei_1.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me._Txt_simei_1.TabStop = True
        Me._Txt_simei_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Txt_simei_1.Name = "_Txt_simei_1"
        Me._Txt_hoken_1.AutoSize = False
        Me._Txt_hoken_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._Txt_hoken_1.BackColor = System.Drawing.SystemColors.ControlLight
        Me._Txt_hoken_1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Txt_hoken_1.ForeColor = System.Drawing.Color.Black
        Me._Txt_hoken_1.Size = New System.Drawing.Size(81, 21)
        Me._Txt_hoken_1.Location = New System.Drawing.Point(128, 24)
        Me._Txt_hoken_1.ReadOnly = True
        Me._Txt_hoken_1.TabIndex = 52
        Me._Txt_hoken_1.AcceptsReturn = True
        Me._Txt_hoken_1.CausesValidation = True
        Me._Txt_hoken_1.Enabled = True
        Me._Txt_hoken_1.HideSelection = True
        Me._Txt_hoken_1.MaxLength = 0
        Me._Txt_hoken_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txt_hoken_1.Multiline = False
        Me._Txt_hoken_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txt_hoken_1.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me._Txt_hoken_1.TabStop = True
        Me._Txt_hoken_1.Visible = True
        Me._Txt_hoken_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Txt_hoken_1.Name = "_Txt_hoken_1"
        Me._Txt_goukei_1.AutoSize = False
        Me._Txt_goukei_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._Txt_goukei_1.BackColor = System.Drawing.SystemColors.ControlLight
        Me._Txt_goukei_1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Txt_goukei_1.ForeColor = System.Drawing.Color.Black
        Me._Txt_goukei_1.Size = New System.Drawing.Size(73, 21)
        Me._Txt_goukei_1.Location = New System.Drawing.Point(208, 24)
        Me._Txt_goukei_1.ReadOnly = True
        Me._Txt_goukei_1.TabIndex = 51
        Me._Txt_goukei_1.AcceptsReturn = True
        Me._Txt_goukei_1.CausesValidation = True
        Me._Txt_goukei_1.Enabled = True
        Me._Txt_goukei_1.HideSelection = True
        Me._Txt_goukei_1.MaxLength = 0
        Me._Txt_goukei_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txt_goukei_1.Multiline = False
        Me._Txt_goukei_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txt_goukei_1.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me._Txt_goukei_1.TabStop = True
        Me._Txt_goukei_1.Visible = True
        Me._Txt_goukei_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Txt_goukei_1.Name = "_Txt_goukei_1"
        Me._Txt_jiko_1.AutoSize = False
        Me._Txt_jiko_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._Txt_jiko_1.BackColor = System.Drawing.SystemColors.ControlLight
        Me._Txt_jiko_1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Txt_jiko_1.ForeColor = System.Drawing.Color.Black
        Me._Txt_jiko_1.Size = New System.Drawing.Size(105, 21)
        Me._Txt_jiko_1.Location = New System.Drawing.Point(280, 24)
        Me._Txt_jiko_1.ReadOnly = True
        Me._Txt_jiko_1.TabIndex = 50
        Me._Txt_jiko_1.AcceptsReturn = True
        Me._Txt_jiko_1.CausesValidation = True
        Me._Txt_jiko_1.Enabled = True
        Me._Txt_jiko_1.HideSelection = True
        Me._Txt_jiko_1.MaxLength = 0
        Me._Txt_jiko_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txt_jiko_1.Multiline = False
        Me._Txt_jiko_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txt_jiko_1.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me._Txt_jiko_1.TabStop = True
        Me._Txt_jiko_1.Visible = True
        Me._Txt_jiko_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Txt_jiko_1.Name = "_Txt_jiko_1"
        Me._Txt_simei_2.AutoSize = False
        Me._Txt_simei_2.BackColor = System.Drawing.SystemColors.ControlLight
        Me._Txt_simei_2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Txt_simei_2.ForeColor = System.Drawing.Color.Black
        Me._Txt_simei_2.Size = New System.Drawing.Size(129, 21)
        Me._Txt_simei_2.Location = New System.Drawing.Point(0, 48)
        Me._Txt_simei_2.ReadOnly = True
        Me._Txt_simei_2.TabIndex = 49
        Me._Txt_simei_2.Visible = False
        Me._Txt_simei_2.AcceptsReturn = True
        Me._Txt_simei_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me._Txt_simei_2.CausesValidation = True
        Me._Txt_simei_2.Enabled = True
        Me._Txt_simei_2.HideSelection = True
        Me._Txt_simei_2.MaxLength = 0
        Me._Txt_simei_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txt_simei_2.Multiline = False
        Me._Txt_simei_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txt_simei_2.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me._Txt_simei_2.TabStop = True
        Me._Txt_simei_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Txt_simei_2.Name = "_Txt_simei_2"
        Me._Txt_hoken_2.AutoSize = False
        Me._Txt_hoken_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._Txt_hoken_2.BackColor = System.Drawing.SystemColors.ControlLight
        Me._Txt_hoken_2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Txt_hoken_2.ForeColor = System.Drawing.Color.Black
        Me._Txt_hoken_2.Size = New System.Drawing.Size(81, 21)
        Me._Txt_hoken_2.Location = New System.Drawing.Point(128, 48)
        Me._Txt_hoken_2.ReadOnly = True
        Me._Txt_hoken_2.TabIndex = 48
        Me._Txt_hoken_2.AcceptsReturn = True
        Me._Txt_hoken_2.CausesValidation = True
        Me._Txt_hoken_2.Enabled = True
        Me._Txt_hoken_2.HideSelection = True
        Me._Txt_hoken_2.MaxLength = 0
        Me._Txt_hoken_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txt_hoken_2.Multiline = False
        Me._Txt_hoken_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txt_hoken_2.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me._Txt_hoken_2.TabStop = True
        Me._Txt_hoken_2.Visible = True
        Me._Txt_hoken_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Txt_hoken_2.Name = "_Txt_hoken_2"
        Me._Txt_goukei_2.AutoSize = False
        Me._Txt_goukei_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._Txt_goukei_2.BackColor = System.Drawing.SystemColors.ControlLight
        Me._Txt_goukei_2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Txt_goukei_2.ForeColor = System.Drawing.Color.Black
        Me._Txt_goukei_2.Size = New System.Drawing.Size(73, 21)
        Me._Txt_goukei_2.Location = New System.Drawing.Point(208, 48)
        Me._Txt_goukei_2.ReadOnly = True
        Me._Txt_goukei_2.TabIndex = 47
        Me._Txt_goukei_2.AcceptsReturn = True
        Me._Txt_goukei_2.CausesValidation = True
        Me._Txt_goukei_2.Enabled = True
        Me._Txt_goukei_2.HideSelection = True
        Me._Txt_goukei_2.MaxLength = 0
        Me._Txt_goukei_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txt_goukei_2.Multiline = False
        Me._Txt_goukei_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txt_goukei_2.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me._Txt_goukei_2.TabStop = True
        Me._Txt_goukei_2.Visible = True
        Me._Txt_goukei_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Txt_goukei_2.Name = "_Txt_goukei_2"
        Me._Txt_jiko_2.AutoSize = False
        Me._Txt_jiko_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._Txt_jiko_2.BackColor = System.Drawing.SystemColors.ControlLight
        Me._Txt_jiko_2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Txt_jiko_2.ForeColor = System.Drawing.Color.Black
        Me._Txt_jiko_2.Size = New System.Drawing.Size(105, 21)
        Me._Txt_jiko_2.Location = New System.Drawing.Point(280, 48)
        Me._Txt_jiko_2.ReadOnly = True
        Me._Txt_jiko_2.TabIndex = 46
        Me._Txt_jiko_2.AcceptsReturn = True
        Me._Txt_jiko_2.CausesValidation = True
        Me._Txt_jiko_2.Enabled = True
        Me._Txt_jiko_2.HideSelection = True
        Me._Txt_jiko_2.MaxLength = 0
        Me._Txt_jiko_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txt_jiko_2.Multiline = False
        Me._Txt_jiko_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txt_jiko_2.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me._Txt_jiko_2.TabStop = True
        Me._Txt_jiko_2.Visible = True
        Me._Txt_jiko_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Txt_jiko_2.Name = "_Txt_jiko_2"
        Me._Txt_simei_3.AutoSize = False
        Me._Txt_simei_3.BackColor = System.Drawing.SystemColors.ControlLight
        Me._Txt_simei_3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Txt_simei_3.ForeColor = System.Drawing.Color.Black
        Me._Txt_simei_3.Size = New System.Drawing.Size(129, 21)
        Me._Txt_simei_3.Location = New System.Drawing.Point(0, 72)
        Me._Txt_simei_3.ReadOnly = True
        Me._Txt_simei_3.TabIndex = 45
        Me._Txt_simei_3.Visible = False
        Me._Txt_simei_3.AcceptsReturn = True
        Me._Txt_simei_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me._Txt_simei_3.CausesValidation = True
        Me._Txt_simei_3.Enabled = True
        Me._Txt_simei_3.HideSelection = True
        Me._Txt_simei_3.MaxLength = 0
        Me._Txt_simei_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txt_simei_3.Multiline = False
        Me._Txt_simei_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txt_simei_3.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me._Txt_simei_3.TabStop = True
        Me._Txt_simei_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Txt_simei_3.Name = "_Txt_simei_3"
        Me._Txt_hoken_3.AutoSize = False
        Me._Txt_hoken_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._Txt_hoken_3.BackColor = System.Drawing.SystemColors.ControlLight
        Me._Txt_hoken_3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Txt_hoken_3.ForeColor = System.Drawing.Color.Black
        Me._Txt_hoken_3.Size = New System.Drawing.Size(81, 21)
        Me._Txt_hoken_3.Location = New System.Drawing.Point(128, 72)
        Me._Txt_hoken_3.ReadOnly = True
        Me._Txt_hoken_3.TabIndex = 44
        Me._Txt_hoken_3.AcceptsReturn = True
        Me._Txt_hoken_3.CausesValidation = True
        Me._Txt_hoken_3.Enabled = True
        Me._Txt_hoken_3.HideSelection = True
        Me._Txt_hoken_3.MaxLength = 0
        Me._Txt_hoken_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txt_hoken_3.Multiline = False
        Me._Txt_hoken_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txt_hoken_3.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me._Txt_hoken_3.TabStop = True
        Me._Txt_hoken_3.Visible = True
        Me._Txt_hoken_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Txt_hoken_3.Name = "_Txt_hoken_3"
        Me._Txt_goukei_3.AutoSize = False
        Me._Txt_goukei_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._Txt_goukei_3.BackColor = System.Drawing.SystemColors.ControlLight
        Me._Txt_goukei_3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Txt_goukei_3.ForeColor = System.Drawing.Color.Black
        Me._Txt_goukei_3.Size = New System.Drawing.Size(73, 21)
        Me._Txt_goukei_3.Location = New System.Drawing.Point(208, 72)
        Me._Txt_goukei_3.ReadOnly = True
        Me._Txt_goukei_3.TabIndex = 43
        Me._Txt_goukei_3.AcceptsReturn = True
        Me._Txt_goukei_3.CausesValidation = True
        Me._Txt_goukei_3.Enabled = True
        Me._Txt_goukei_3.HideSelection = True
        Me._Txt_goukei_3.MaxLength = 0
        Me._Txt_goukei_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txt_goukei_3.Multiline = False
        Me._Txt_goukei_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txt_goukei_3.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me._Txt_goukei_3.TabStop = True
        Me._Txt_goukei_3.Visible = True
        Me._Txt_goukei_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Txt_goukei_3.Name = "_Txt_goukei_3"
        Me._Txt_jiko_3.AutoSize = False
        Me._Txt_jiko_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._Txt_jiko_3.BackColor = System.Drawing.SystemColors.ControlLight
        Me._Txt_jiko_3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Txt_jiko_3.ForeColor = System.Drawing.Color.Black
        Me._Txt_jiko_3.Size = New System.Drawing.Size(105, 21)
        Me._Txt_jiko_3.Location = New System.Drawing.Point(280, 72)
        Me._Txt_jiko_3.ReadOnly = True
        Me._Txt_jiko_3.TabIndex = 42
        Me._Txt_jiko_3.AcceptsReturn = True
        Me._Txt_jiko_3.CausesValidation = True
        Me._Txt_jiko_3.Enabled = True
        Me._Txt_jiko_3.HideSelection = True
        Me._Txt_jiko_3.MaxLength = 0
        Me._Txt_jiko_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txt_jiko_3.Multiline = False
        Me._Txt_jiko_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txt_jiko_3.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me._Txt_jiko_3.TabStop = True
        Me._Txt_jiko_3.Visible = True
        Me._Txt_jiko_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Txt_jiko_3.Name = "_Txt_jiko_3"
        Me._Txt_simei_4.AutoSize = False
        Me._Txt_simei_4.BackColor = System.Drawing.SystemColors.ControlLight
        Me._Txt_simei_4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Txt_simei_4.ForeColor = System.Drawing.Color.Black
        Me._Txt_simei_4.Size = New System.Drawing.Size(129, 21)
        Me._Txt_simei_4.Location = New System.Drawing.Point(0, 96)
        Me._Txt_simei_4.ReadOnly = True
        Me._Txt_simei_4.TabIndex = 41
        Me._Txt_simei_4.Visible = False
        Me._Txt_simei_4.AcceptsReturn = True
        Me._Txt_simei_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me._Txt_simei_4.CausesValidation = True
        Me._Txt_simei_4.Enabled = True
        Me._Txt_simei_4.HideSelection = True
        Me._Txt_simei_4.MaxLength = 0
        Me._Txt_simei_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txt_simei_4.Multiline = False
        Me._Txt_simei_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txt_simei_4.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me._Txt_simei_4.TabStop = True
        Me._Txt_simei_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Txt_simei_4.Name = "_Txt_simei_4"
        Me._Txt_hoken_4.AutoSize = False
        Me._Txt_hoken_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._Txt_hoken_4.BackColor = System.Drawing.SystemColors.ControlLight
        Me._Txt_hoken_4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Txt_hoken_4.ForeColor = System.Drawing.Color.Black
        Me._Txt_hoken_4.Size = New System.Drawing.Size(81, 21)
        Me._Txt_hoken_4.Location = New System.Drawing.Point(128, 96)
        Me._Txt_hoken_4.ReadOnly = True
        Me._Txt_hoken_4.TabIndex = 40
        Me._Txt_hoken_4.AcceptsReturn = True
        Me._Txt_hoken_4.CausesValidation = True
        Me._Txt_hoken_4.Enabled = True
        Me._Txt_hoken_4.HideSelection = True
        Me._Txt_hoken_4.MaxLength = 0
        Me._Txt_hoken_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txt_hoken_4.Multiline = False
        Me._Txt_hoken_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txt_hoken_4.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me._Txt_hoken_4.TabStop = True
        Me._Txt_hoken_4.Visible = True
        Me._Txt_hoken_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Txt_hoken_4.Name = "_Txt_hoken_4"
        Me._Txt_goukei_4.AutoSize = False
        Me._Txt_goukei_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._Txt_goukei_4.BackColor = System.Drawing.SystemColors.ControlLight
        Me._Txt_goukei_4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Txt_goukei_4.ForeColor = System.Drawing.Color.Black
        Me._Txt_goukei_4.Size = New System.Drawing.Size(73, 21)
        Me._Txt_goukei_4.Location = New System.Drawing.Point(208, 96)
        Me._Txt_goukei_4.ReadOnly = True
        Me._Txt_goukei_4.TabIndex = 39
        Me._Txt_goukei_4.AcceptsReturn = True
        Me._Txt_goukei_4.CausesValidation = True
        Me._Txt_goukei_4.Enabled = True
        Me._Txt_goukei_4.HideSelection = True
        Me._Txt_goukei_4.MaxLength = 0
        Me._Txt_goukei_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txt_goukei_4.Multiline = False
        Me._Txt_goukei_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txt_goukei_4.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me._Txt_goukei_4.TabStop = True
        Me._Txt_goukei_4.Visible = True
        Me._Txt_goukei_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Txt_goukei_4.Name = "_Txt_goukei_4"
        Me._Txt_jiko_4.AutoSize = False
        Me._Txt_jiko_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._Txt_jiko_4.BackColor = System.Drawing.SystemColors.ControlLight
        Me._Txt_jiko_4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Txt_jiko_4.ForeColor = System.Drawing.Color.Black
        Me._Txt_jiko_4.Size = New System.Drawing.Size(105, 21)
        Me._Txt_jiko_4.Location = New System.Drawing.Point(280, 96)
        Me._Txt_jiko_4.ReadOnly = True
        Me._Txt_jiko_4.TabIndex = 38
        Me._Txt_jiko_4.AcceptsReturn = True
        Me._Txt_jiko_4.CausesValidation = True
        Me._Txt_jiko_4.Enabled = True
        Me._Txt_jiko_4.HideSelection = True
        Me._Txt_jiko_4.MaxLength = 0
        Me._Txt_jiko_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txt_jiko_4.Multiline = False
        Me._Txt_jiko_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txt_jiko_4.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me._Txt_jiko_4.TabStop = True
        Me._Txt_jiko_4.Visible = True
        Me._Txt_jiko_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Txt_jiko_4.Name = "_Txt_jiko_4"
        Me._Txt_simei_5.AutoSize = False
        Me._Txt_simei_5.BackColor = System.Drawing.SystemColors.ControlLight
        Me._Txt_simei_5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Txt_simei_5.ForeColor = System.Drawing.Color.Black
        Me._Txt_simei_5.Size = New System.Drawing.Size(129, 21)
        Me._Txt_simei_5.Location = New System.Drawing.Point(0, 120)
        Me._Txt_simei_5.ReadOnly = True
        Me._Txt_simei_5.TabIndex = 37
        Me._Txt_simei_5.Visible = False
        Me._Txt_simei_5.AcceptsReturn = True
        Me._Txt_simei_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me._Txt_simei_5.CausesValidation = True
        Me._Txt_simei_5.Enabled = True
        Me._Txt_simei_5.HideSelection = True
        Me._Txt_simei_5.MaxLength = 0
        Me._Txt_simei_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txt_simei_5.Multiline = False
        Me._Txt_simei_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txt_simei_5.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me._Txt_simei_5.TabStop = True
        Me._Txt_simei_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Txt_simei_5.Name = "_Txt_simei_5"
        Me._Txt_hoken_5.AutoSize = False
        Me._Txt_hoken_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._Txt_hoken_5.BackColor = System.Drawing.SystemColors.ControlLight
        Me._Txt_hoken_5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Txt_hoken_5.ForeColor = System.Drawing.Color.Black
        Me._Txt_hoken_5.Size = New System.Drawing.Size(81, 21)
        Me._Txt_hoken_5.Location = New System.Drawing.Point(128, 120)
        Me._Txt_hoken_5.ReadOnly = True
        Me._Txt_hoken_5.TabIndex = 36
        Me._Txt_hoken_5.AcceptsReturn = True
        Me._Txt_hoken_5.CausesValidation = True
        Me._Txt_hoken_5.Enabled = True
        Me._Txt_hoken_5.HideSelection = True
        Me._Txt_hoken_5.MaxLength = 0
        Me._Txt_hoken_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txt_hoken_5.Multiline = False
        Me._Txt_hoken_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txt_hoken_5.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me._Txt_hoken_5.TabStop = True
        Me._Txt_hoken_5.Visible = True
        Me._Txt_hoken_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Txt_hoken_5.Name = "_Txt_hoken_5"
        Me._Txt_goukei_5.AutoSize = False
        Me._Txt_goukei_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._Txt_goukei_5.BackColor = System.Drawing.SystemColors.ControlLight
        Me._Txt_goukei_5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Txt_goukei_5.ForeColor = System.Drawing.Color.Black
        Me._Txt_goukei_5.Size = New System.Drawing.Size(73, 21)
        Me._Txt_goukei_5.Location = New System.Drawing.Point(208, 120)
        Me._Txt_goukei_5.ReadOnly = True
        Me._Txt_goukei_5.TabIndex = 35
        Me._Txt_goukei_5.AcceptsReturn = True
        Me._Txt_goukei_5.CausesValidation = True
        Me._Txt_goukei_5.Enabled = True
        Me._Txt_goukei_5.HideSelection = True
        Me._Txt_goukei_5.MaxLength = 0
        Me._Txt_goukei_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txt_goukei_5.Multiline = False
        Me._Txt_goukei_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txt_goukei_5.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me._Txt_goukei_5.TabStop = True
        Me._Txt_goukei_5.Visible = True
        Me._Txt_goukei_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Txt_goukei_5.Name = "_Txt_goukei_5"
        Me._Txt_jiko_5.AutoSize = False
        Me._Txt_jiko_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._Txt_jiko_5.BackColor = System.Drawing.SystemColors.ControlLight
        Me._Txt_jiko_5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Txt_jiko_5.ForeColor = System.Drawing.Color.Black
        Me._Txt_jiko_5.Size = New System.Drawing.Size(105, 21)
        Me._Txt_jiko_5.Location = New System.Drawing.Point(280, 120)
        Me._Txt_jiko_5.ReadOnly = True
        Me._Txt_jiko_5.TabIndex = 34
        Me._Txt_jiko_5.AcceptsReturn = True
        Me._Txt_jiko_5.CausesValidation = True
        Me._Txt_jiko_5.Enabled = True
        Me._Txt_jiko_5.HideSelection = True
        Me._Txt_jiko_5.MaxLength = 0
        Me._Txt_jiko_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txt_jiko_5.Multiline = False
        Me._Txt_jiko_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txt_jiko_5.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me._Txt_jiko_5.TabStop = True
        Me._Txt_jiko_5.Visible = True
        Me._Txt_jiko_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Txt_jiko_5.Name = "_Txt_jiko_5"
        Me._Txt_simei_6.AutoSize = False
        Me._Txt_simei_6.BackColor = System.Drawing.SystemColors.ControlLight
        Me._Txt_simei_6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Txt_simei_6.ForeColor = System.Drawing.Color.Black
        Me._Txt_simei_6.Size = New System.Drawing.Size(129, 21)
        Me._Txt_simei_6.Location = New System.Drawing.Point(0, 144)
        Me._Txt_simei_6.ReadOnly = True
        Me._Txt_simei_6.TabIndex = 33
        Me._Txt_simei_6.Visible = False
        Me._Txt_simei_6.AcceptsReturn = True
        Me._Txt_simei_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me._Txt_simei_6.CausesValidation = True
        Me._Txt_simei_6.Enabled = True
        Me._Txt_simei_6.HideSelection = True
        Me._Txt_simei_6.MaxLength = 0
        Me._Txt_simei_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txt_simei_6.Multiline = False
        Me._Txt_simei_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txt_simei_6.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me._Txt_simei_6.TabStop = True
        Me._Txt_simei_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Txt_simei_6.Name = "_Txt_simei_6"
        Me._Txt_hoken_6.AutoSize = False
        Me._Txt_hoken_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._Txt_hoken_6.BackColor = System.Drawing.SystemColors.ControlLight
        Me._Txt_hoken_6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Txt_hoken_6.ForeColor = System.Drawing.Color.Black
        Me._Txt_hoken_6.Size = New System.Drawing.Size(81, 21)
        Me._Txt_hoken_6.Location = New System.Drawing.Point(128, 144)
        Me._Txt_hoken_6.ReadOnly = True
        Me._Txt_hoken_6.TabIndex = 32
        Me._Txt_hoken_6.AcceptsReturn = True
        Me._Txt_hoken_6.CausesValidation = True
        Me._Txt_hoken_6.Enabled = True
        Me._Txt_hoken_6.HideSelection = True
        Me._Txt_hoken_6.MaxLength = 0
        Me._Txt_hoken_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txt_hoken_6.Multiline = False
        Me._Txt_hoken_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txt_hoken_6.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me._Txt_hoken_6.TabStop = True
        Me._Txt_hoken_6.Visible = True
        Me._Txt_hoken_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Txt_hoken_6.Name = "_Txt_hoken_6"
        Me._Txt_goukei_6.AutoSize = False
        Me._Txt_goukei_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._Txt_goukei_6.BackColor = System.Drawing.SystemColors.ControlLight
        Me._Txt_goukei_6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Txt_goukei_6.ForeColor = System.Drawing.Color.Black
        Me._Txt_goukei_6.Size = New System.Drawing.Size(73, 21)
        Me._Txt_goukei_6.Location = New System.Drawing.Point(208, 144)
        Me._Txt_goukei_6.ReadOnly = True
        Me._Txt_goukei_6.TabIndex = 31
        Me._Txt_goukei_6.AcceptsReturn = True
        Me._Txt_goukei_6.CausesValidation = True
        Me._Txt_goukei_6.Enabled = True
        Me._Txt_goukei_6.HideSelection = True
        Me._Txt_goukei_6.MaxLength = 0
        Me._Txt_goukei_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txt_goukei_6.Multiline = False
        Me._Txt_goukei_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txt_goukei_6.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me._Txt_goukei_6.TabStop = True
        Me._Txt_goukei_6.Visible = True
        Me._Txt_goukei_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Txt_goukei_6.Name = "_Txt_goukei_6"
        Me._Txt_jiko_6.AutoSize = False
        Me._Txt_jiko_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._Txt_jiko_6.BackColor = System.Drawing.SystemColors.ControlLight
        Me._Txt_jiko_6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Txt_jiko_6.ForeColor = System.Drawing.Color.Black
        Me._Txt_jiko_6.Size = New System.Drawing.Size(105, 21)
        Me._Txt_jiko_6.Location = New System.Drawing.Point(280, 144)
        Me._Txt_jiko_6.ReadOnly = True
        Me._Txt_jiko_6.TabIndex = 30
        Me._Txt_jiko_6.AcceptsReturn = True
        Me._Txt_jiko_6.CausesValidation = True
        Me._Txt_jiko_6.Enabled = True
        Me._Txt_jiko_6.HideSelection = True
        Me._Txt_jiko_6.MaxLength = 0
        Me._Txt_jiko_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txt_jiko_6.Multiline = False
        Me._Txt_jiko_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txt_jiko_6.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me._Txt_jiko_6.TabStop = True
        Me._Txt_jiko_6.Visible = True
        Me._Txt_jiko_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Txt_jiko_6.Name = "_Txt_jiko_6"
        Me._Txt_simei_7.AutoSize = False
        Me._Txt_simei_7.BackColor = System.Drawing.SystemColors.ControlLight
        Me._Txt_simei_7.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Txt_simei_7.ForeColor = System.Drawing.Color.Black
        Me._Txt_simei_7.Size = New System.Drawing.Size(129, 21)
        Me._Txt_simei_7.Location = New System.Drawing.Point(0, 168)
        Me._Txt_simei_7.ReadOnly = True
        Me._Txt_simei_7.TabIndex = 29
        Me._Txt_simei_7.Visible = False
        Me._Txt_simei_7.AcceptsReturn = True
        Me._Txt_simei_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me._Txt_simei_7.CausesValidation = True
        Me._Txt_simei_7.Enabled = True
        Me._Txt_simei_7.HideSelection = True
        Me._Txt_simei_7.MaxLength = 0
        Me._Txt_simei_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txt_simei_7.Multiline = False
        Me._Txt_simei_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txt_simei_7.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me._Txt_simei_7.TabStop = True
        Me._Txt_simei_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Txt_simei_7.Name = "_Txt_simei_7"
        Me._Txt_hoken_7.AutoSize = False
        Me._Txt_hoken_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._Txt_hoken_7.BackColor = System.Drawing.SystemColors.ControlLight
        Me._Txt_hoken_7.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Txt_hoken_7.ForeColor = System.Drawing.Color.Black
        Me._Txt_hoken_7.Size = New System.Drawing.Size(81, 21)
        Me._Txt_hoken_7.Location = New System.Drawing.Point(128, 168)
        Me._Txt_hoken_7.ReadOnly = True
        Me._Txt_hoken_7.TabIndex = 28
        Me._Txt_hoken_7.AcceptsReturn = True
        Me._Txt_hoken_7.CausesValidation = True
        Me._Txt_hoken_7.Enabled = True
        Me._Txt_hoken_7.HideSelection = True
        Me._Txt_hoken_7.MaxLength = 0
        Me._Txt_hoken_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txt_hoken_7.Multiline = False
        Me._Txt_hoken_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txt_hoken_7.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me._Txt_hoken_7.TabStop = True
        Me._Txt_hoken_7.Visible = True
        Me._Txt_hoken_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Txt_hoken_7.Name = "_Txt_hoken_7"
        Me._Txt_goukei_7.AutoSize = False
        Me._Txt_goukei_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._Txt_goukei_7.BackColor = System.Drawing.SystemColors.ControlLight
        Me._Txt_goukei_7.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Txt_goukei_7.ForeColor = System.Drawing.Color.Black
        Me._Txt_goukei_7.Size = New System.Drawing.Size(73, 21)
        Me._Txt_goukei_7.Location = New System.Drawing.Point(208, 168)
        Me._Txt_goukei_7.ReadOnly = True
        Me._Txt_goukei_7.TabIndex = 27
        Me._Txt_goukei_7.AcceptsReturn = True
        Me._Txt_goukei_7.CausesValidation = True
        Me._Txt_goukei_7.Enabled = True
        Me._Txt_goukei_7.HideSelection = True
        Me._Txt_goukei_7.MaxLength = 0
        Me._Txt_goukei_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txt_goukei_7.Multiline = False
        Me._Txt_goukei_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txt_goukei_7.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me._Txt_goukei_7.TabStop = True
        Me._Txt_goukei_7.Visible = True
        Me._Txt_goukei_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Txt_goukei_7.Name = "_Txt_goukei_7"
        Me._Txt_jiko_7.AutoSize = False
        Me._Txt_jiko_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._Txt_jiko_7.BackColor = System.Drawing.SystemColors.ControlLight
        Me._Txt_jiko_7.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Txt_jiko_7.ForeColor = System.Drawing.Color.Black
        Me._Txt_jiko_7.Size = New System.Drawing.Size(105, 21)
        Me._Txt_jiko_7.Location = New System.Drawing.Point(280, 168)
        Me._Txt_jiko_7.ReadOnly = True
        Me._Txt_jiko_7.TabIndex = 26
        Me._Txt_jiko_7.AcceptsReturn = True
        Me._Txt_jiko_7.CausesValidation = True
        Me._Txt_jiko_7.Enabled = True
        Me._Txt_jiko_7.HideSelection = True
        Me._Txt_jiko_7.MaxLength = 0
        Me._Txt_jiko_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txt_jiko_7.Multiline = False
        Me._Txt_jiko_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txt_jiko_7.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me._Txt_jiko_7.TabStop = True
        Me._Txt_jiko_7.Visible = True
        Me._Txt_jiko_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Txt_jiko_7.Name = "_Txt_jiko_7"
        Me._Txt_simei_8.AutoSize = False
        Me._Txt_simei_8.BackColor = System.Drawing.SystemColors.ControlLight
        Me._Txt_simei_8.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Txt_simei_8.ForeColor = System.Drawing.Color.Black
        Me._Txt_simei_8.Size = New System.Drawing.Size(129, 21)
        Me._Txt_simei_8.Location = New System.Drawing.Point(0, 192)
        Me._Txt_simei_8.ReadOnly = True
        Me._Txt_simei_8.TabIndex = 25
        Me._Txt_simei_8.Visible = False
        Me._Txt_simei_8.AcceptsReturn = True
        Me._Txt_simei_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me._Txt_simei_8.CausesValidation = True
        Me._Txt_simei_8.Enabled = True
        Me._Txt_simei_8.HideSelection = True
        Me._Txt_simei_8.MaxLength = 0
        Me._Txt_simei_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txt_simei_8.Multiline = False
        Me._Txt_simei_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txt_simei_8.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me._Txt_simei_8.TabStop = True
        Me._Txt_simei_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Txt_simei_8.Name = "_Txt_simei_8"
        Me._Txt_hoken_8.AutoSize = False
        Me._Txt_hoken_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._Txt_hoken_8.BackColor = System.Drawing.SystemColors.ControlLight
        Me._Txt_hoken_8.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Txt_hoken_8.ForeColor = System.Drawing.Color.Black
        Me._Txt_hoken_8.Size = New System.Drawing.Size(81, 21)
        Me._Txt_hoken_8.Location = New System.Drawing.Point(128, 192)
        Me._Txt_hoken_8.ReadOnly = True
        Me._Txt_hoken_8.TabIndex = 24
        Me._Txt_hoken_8.AcceptsReturn = True
        Me._Txt_hoken_8.CausesValidation = True
        Me._Txt_hoken_8.Enabled = True
        Me._Txt_hoken_8.HideSelection = True
        Me._Txt_hoken_8.MaxLength = 0
        Me._Txt_hoken_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txt_hoken_8.Multiline = False
        Me._Txt_hoken_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txt_hoken_8.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me._Txt_hoken_8.TabStop = True
        Me._Txt_hoken_8.Visible = True
        Me._Txt_hoken_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Txt_hoken_8.Name = "_Txt_hoken_8"
        Me._Txt_goukei_8.AutoSize = False
        Me._Txt_goukei_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._Txt_goukei_8.BackColor = System.Drawing.SystemColors.ControlLight
        Me._Txt_goukei_8.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Txt_goukei_8.ForeColor = System.Drawing.Color.Black
        Me._Txt_goukei_8.Size = New System.Drawing.Size(73, 21)
        Me._Txt_goukei_8.Location = New System.Drawing.Point(208, 192)
        Me._Txt_goukei_8.ReadOnly = True
        Me._Txt_goukei_8.TabIndex = 23
        Me._Txt_goukei_8.AcceptsReturn = True
        Me._Txt_goukei_8.CausesValidation = True
        Me._Txt_goukei_8.Enabled = True
        Me._Txt_goukei_8.HideSelection = True
        Me._Txt_goukei_8.MaxLength = 0
        Me._Txt_goukei_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txt_goukei_8.Multiline = False
        Me._Txt_goukei_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txt_goukei_8.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me._Txt_goukei_8.TabStop = True
        Me._Txt_goukei_8.Visible = True
        Me._Txt_goukei_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Txt_goukei_8.Name = "_Txt_goukei_8"
        Me._Txt_jiko_8.AutoSize = False
        Me._Txt_jiko_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._Txt_jiko_8.BackColor = System.Drawing.SystemColors.ControlLight
        Me._Txt_jiko_8.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Txt_jiko_8.ForeColor = System.Drawing.Color.Black
        Me._Txt_jiko_8.Size = New System.Drawing.Size(105, 21)
        Me._Txt_jiko_8.Location = New System.Drawing.Point(280, 192)
        Me._Txt_jiko_8.ReadOnly = True
        Me._Txt_jiko_8.TabIndex = 22
        Me._Txt_jiko_8.AcceptsReturn = True
        Me._Txt_jiko_8.CausesValidation = True
        Me._Txt_jiko_8.Enabled = True
        Me._Txt_jiko_8.HideSelection = True
        Me._Txt_jiko_8.MaxLength = 0
        Me._Txt_jiko_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txt_jiko_8.Multiline = False
        Me._Txt_jiko_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txt_jiko_8.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me._Txt_jiko_8.TabStop = True
        Me._Txt_jiko_8.Visible = True
        Me._Txt_jiko_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Txt_jiko_8.Name = "_Txt_jiko_8"
        Me._Txt_simei_9.AutoSize = False
        Me._Txt_simei_9.BackColor = System.Drawing.SystemColors.ControlLight
        Me._Txt_simei_9.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Txt_simei_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Txt_simei_9.Size = New System.Drawing.Size(129, 21)
        Me._Txt_simei_9.Location = New System.Drawing.Point(0, 216)
        Me._Txt_simei_9.ReadOnly = True
        Me._Txt_simei_9.TabIndex = 21
        Me._Txt_simei_9.Visible = False
        Me._Txt_simei_9.AcceptsReturn = True
        Me._Txt_simei_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me._Txt_simei_9.CausesValidation = True
        Me._Txt_simei_9.Enabled = True
        Me._Txt_simei_9.HideSelection = True
        Me._Txt_simei_9.MaxLength = 0
        Me._Txt_simei_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txt_simei_9.Multiline = False
        Me._Txt_simei_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txt_simei_9.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me._Txt_simei_9.TabStop = True
        Me._Txt_simei_9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Txt_simei_9.Name = "_Txt_simei_9"
        Me._Txt_hoken_9.AutoSize = False
        Me._Txt_hoken_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._Txt_hoken_9.BackColor = System.Drawing.SystemColors.ControlLight
        Me._Txt_hoken_9.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Txt_hoken_9.ForeColor = System.Drawing.Color.Black
        Me._Txt_hoken_9.Size = New System.Drawing.Size(81, 21)
        Me._Txt_hoken_9.Location = New System.Drawing.Point(128, 216)
        Me._Txt_hoken_9.ReadOnly = True
        Me._Txt_hoken_9.TabIndex = 20
        Me._Txt_hoken_9.AcceptsReturn = True
        Me._Txt_hoken_9.CausesValidation = True
        Me._Txt_hoken_9.Enabled = True
        Me._Txt_hoken_9.HideSelection = True
        Me._Txt_hoken_9.MaxLength = 0
        Me._Txt_hoken_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txt_hoken_9.Multiline = False
        Me._Txt_hoken_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txt_hoken_9.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me._Txt_hoken_9.TabStop = True
        Me._Txt_hoken_9.Visible = True
        Me._Txt_hoken_9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Txt_hoken_9.Name = "_Txt_hoken_9"
        Me._Txt_goukei_9.AutoSize = False
        Me._Txt_goukei_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._Txt_goukei_9.BackColor = System.Drawing.SystemColors.ControlLight
        Me._Txt_goukei_9.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Txt_goukei_9.ForeColor = System.Drawing.Color.Black
        Me._Txt_goukei_9.Size = New System.Drawing.Size(73, 21)
        Me._Txt_goukei_9.Location = New System.Drawing.Point(208, 216)
        Me._Txt_goukei_9.ReadOnly = True
        Me._Txt_goukei_9.TabIndex = 19
        Me._Txt_goukei_9.AcceptsReturn = True
        Me._Txt_goukei_9.CausesValidation = True
        Me._Txt_goukei_9.Enabled = True
        Me._Txt_goukei_9.HideSelection = True
        Me._Txt_goukei_9.MaxLength = 0
        Me._Txt_goukei_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txt_goukei_9.Multiline = False
        Me._Txt_goukei_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txt_goukei_9.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me._Txt_goukei_9.TabStop = True
        Me._Txt_goukei_9.Visible = True
        Me._Txt_goukei_9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Txt_goukei_9.Name = "_Txt_goukei_9"
        Me._Txt_jiko_9.AutoSize = False
        Me._Txt_jiko_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._Txt_jiko_9.BackColor = System.Drawing.SystemColors.ControlLight
        Me._Txt_jiko_9.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Txt_jiko_9.ForeColor = System.Drawing.Color.Black
        Me._Txt_jiko_9.Size = New System.Drawing.Size(105, 21)
        Me._Txt_jiko_9.Location = New System.Drawing.Point(280, 216)
        Me._Txt_jiko_9.ReadOnly = True
        Me._Txt_jiko_9.TabIndex = 18
        Me._Txt_jiko_9.AcceptsReturn = True
        Me._Txt_jiko_9.CausesValidation = True
        Me._Txt_jiko_9.Enabled = True
        Me._Txt_jiko_9.HideSelection = True
        Me._Txt_jiko_9.MaxLength = 0
        Me._Txt_jiko_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txt_jiko_9.Multiline = False
        Me._Txt_jiko_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txt_jiko_9.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me._Txt_jiko_9.TabStop = True
        Me._Txt_jiko_9.Visible = True
        Me._Txt_jiko_9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Txt_jiko_9.Name = "_Txt_jiko_9"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label5.Text = "自己負担支払額"
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Size = New System.Drawing.Size(105, 17)
        Me.Label5.Location = New System.Drawing.Point(336, 16)
        Me.Label5.TabIndex = 7
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Enabled = True
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.UseMnemonic = True
        Me.Label5.Visible = True
        Me.Label5.AutoSize = False
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Label5.Name = "Label5"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label4.Text = "合計点数"
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Size = New System.Drawing.Size(89, 17)
        Me.Label4.Location = New System.Drawing.Point(256, 16)
        Me.Label4.TabIndex = 6
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Enabled = True
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.UseMnemonic = True
        Me.Label4.Visible = True
        Me.Label4.AutoSize = False
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Label4.Name = "Label4"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label3.Text = "保険者番号"
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Size = New System.Drawing.Size(81, 17)
        Me.Label3.Location = New System.Drawing.Point(184, 16)
        Me.Label3.TabIndex = 5
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Enabled = True
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.UseMnemonic = True
        Me.Label3.Visible = True
        Me.Label3.AutoSize = False
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Label3.Name = "Label3"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label2.Text = "氏　　名"
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Size = New System.Drawing.Size(113, 17)
        Me.Label2.Location = New System.Drawing.Point(64, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Enabled = True
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.UseMnemonic = True
        Me.Label2.Visible = True
        Me.Label2.AutoSize = False
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Label2.Name = "Label2"
        Me.Label1.Text = "枝番"
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Size = New System.Drawing.Size(33, 17)
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Enabled = True
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.UseMnemonic = True
        Me.Label1.Visible = True
        Me.Label1.AutoSize = False
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Label1.Name = "Label1"
        Me.Controls.Add(_Txt_edaban_9)
        Me.Controls.Add(_Txt_edaban_8)
        Me.Controls.Add(_Txt_edaban_7)
        Me.Controls.Add(_Txt_edaban_6)
        Me.Controls.Add(_Txt_edaban_5)
        Me.Controls.Add(_Txt_edaban_4)
        Me.Controls.Add(_Txt_edaban_3)
        Me.Controls.Add(_Txt_edaban_2)
        Me.Controls.Add(_Txt_edaban_1)
        Me.Controls.Add(_Txt_edaban_0)
        Me.Controls.Add(Cmd_modoru)
        Me.Controls.Add(Cmd_tuika)
        Me.Controls.Add(Frame1)
        Me.Controls.Add(Label5)
        Me.Controls.Add(Label4)
        Me.Controls.Add(Label3)
        Me.Controls.Add(Label2)
        Me.Controls.Add(Label1)
        Me.Frame1.Controls.Add(_Txt_simei_0)
        Me.Frame1.Controls.Add(_Txt_hoken_0)
        Me.Frame1.Controls.Add(_Txt_goukei_0)
        Me.Frame1.Controls.Add(_Txt_jiko_0)
        Me.Frame1.Controls.Add(_Txt_simei_1)
        Me.Frame1.Controls.Add(_Txt_hoken_1)
        Me.Frame1.Controls.Add(_Txt_goukei_1)
        Me.Frame1.Controls.Add(_Txt_jiko_1)
        Me.Frame1.Controls.Add(_Txt_simei_2)
        Me.Frame1.Controls.Add(_Txt_hoken_2)
        Me.Frame1.Controls.Add(_Txt_goukei_2)
        Me.Frame1.Controls.Add(_Txt_jiko_2)
        Me.Frame1.Controls.Add(_Txt_simei_3)
        Me.Frame1.Controls.Add(_Txt_hoken_3)
        Me.Frame1.Controls.Add(_Txt_goukei_3)
        Me.Frame1.Controls.Add(_Txt_jiko_3)
        Me.Frame1.Controls.Add(_Txt_simei_4)
        Me.Frame1.Controls.Add(_Txt_hoken_4)
        Me.Frame1.Controls.Add(_Txt_goukei_4)
        Me.Frame1.Controls.Add(_Txt_jiko_4)
        Me.Frame1.Controls.Add(_Txt_simei_5)
        Me.Frame1.Controls.Add(_Txt_hoken_5)
        Me.Frame1.Controls.Add(_Txt_goukei_5)
        Me.Frame1.Controls.Add(_Txt_jiko_5)
        Me.Frame1.Controls.Add(_Txt_simei_6)
        Me.Frame1.Controls.Add(_Txt_hoken_6)
        Me.Frame1.Controls.Add(_Txt_goukei_6)
        Me.Frame1.Controls.Add(_Txt_jiko_6)
        Me.Frame1.Controls.Add(_Txt_simei_7)
        Me.Frame1.Controls.Add(_Txt_hoken_7)
        Me.Frame1.Controls.Add(_Txt_goukei_7)
        Me.Frame1.Controls.Add(_Txt_jiko_7)
        Me.Frame1.Controls.Add(_Txt_simei_8)
        Me.Frame1.Controls.Add(_Txt_hoken_8)
        Me.Frame1.Controls.Add(_Txt_goukei_8)
        Me.Frame1.Controls.Add(_Txt_jiko_8)
        Me.Frame1.Controls.Add(_Txt_simei_9)
        Me.Frame1.Controls.Add(_Txt_hoken_9)
        Me.Frame1.Controls.Add(_Txt_goukei_9)
        Me.Frame1.Controls.Add(_Txt_jiko_9)
        Me.Txt_edaban.SetIndex(_Txt_edaban_9, CType(9, Short))
        Me.Txt_edaban.SetIndex(_Txt_edaban_8, CType(8, Short))
        Me.Txt_edaban.SetIndex(_Txt_edaban_7, CType(7, Short))
        Me.Txt_edaban.SetIndex(_Txt_edaban_6, CType(6, Short))
        Me.Txt_edaban.SetIndex(_Txt_edaban_5, CType(5, Short))
        Me.Txt_edaban.SetIndex(_Txt_edaban_4, CType(4, Short))
        Me.Txt_edaban.SetIndex(_Txt_edaban_3, CType(3, Short))
        Me.Txt_edaban.SetIndex(_Txt_edaban_2, CType(2, Short))
        Me.Txt_edaban.SetIndex(_Txt_edaban_1, CType(1, Short))
        Me.Txt_edaban.SetIndex(_Txt_edaban_0, CType(0, Short))
        Me.Txt_goukei.SetIndex(_Txt_goukei_0, CType(0, Short))
        Me.Txt_goukei.SetIndex(_Txt_goukei_1, CType(1, Short))
        Me.Txt_goukei.SetIndex(_Txt_goukei_2, CType(2, Short))
        Me.Txt_goukei.SetIndex(_Txt_goukei_3, CType(3, Short))
        Me.Txt_goukei.SetIndex(_Txt_goukei_4, CType(4, Short))
        Me.Txt_goukei.SetIndex(_Txt_goukei_5, CType(5, Short))
        Me.Txt_goukei.SetIndex(_Txt_goukei_6, CType(6, Short))
        Me.Txt_goukei.SetIndex(_Txt_goukei_7, CType(7, Short))
        Me.Txt_goukei.SetIndex(_Txt_goukei_8, CType(8, Short))
        Me.Txt_goukei.SetIndex(_Txt_goukei_9, CType(9, Short))
        Me.Txt_hoken.SetIndex(_Txt_hoken_0, CType(0, Short))
        Me.Txt_hoken.SetIndex(_Txt_hoken_1, CType(1, Short))
        Me.Txt_hoken.SetIndex(_Txt_hoken_2, CType(2, Short))
        Me.Txt_hoken.SetIndex(_Txt_hoken_3, CType(3, Short))
        Me.Txt_hoken.SetIndex(_Txt_hoken_4, CType(4, Short))
        Me.Txt_hoken.SetIndex(_Txt_hoken_5, CType(5, Short))
        Me.Txt_hoken.SetIndex(_Txt_hoken_6, CType(6, Short))
        Me.Txt_hoken.SetIndex(_Txt_hoken_7, CType(7, Short))
        Me.Txt_hoken.SetIndex(_Txt_hoken_8, CType(8, Short))
        Me.Txt_hoken.SetIndex(_Txt_hoken_9, CType(9, Short))
        Me.Txt_jiko.SetIndex(_Txt_jiko_0, CType(0, Short))
        Me.Txt_jiko.SetIndex(_Txt_jiko_1, CType(1, Short))
        Me.Txt_jiko.SetIndex(_Txt_jiko_2, CType(2, Short))
        Me.Txt_jiko.SetIndex(_Txt_jiko_3, CType(3, Short))
        Me.Txt_jiko.SetIndex(_Txt_jiko_4, CType(4, Short))
        Me.Txt_jiko.SetIndex(_Txt_jiko_5, CType(5, Short))
        Me.Txt_jiko.SetIndex(_Txt_jiko_6, CType(6, Short))
        Me.Txt_jiko.SetIndex(_Txt_jiko_7, CType(7, Short))
        Me.Txt_jiko.SetIndex(_Txt_jiko_8, CType(8, Short))
        Me.Txt_jiko.SetIndex(_Txt_jiko_9, CType(9, Short))
        Me.Txt_simei.SetIndex(_Txt_simei_0, CType(0, Short))
        Me.Txt_simei.SetIndex(_Txt_simei_1, CType(1, Short))
        Me.Txt_simei.SetIndex(_Txt_simei_2, CType(2, Short))
        Me.Txt_simei.SetIndex(_Txt_simei_3, CType(3, Short))
        Me.Txt_simei.SetIndex(_Txt_simei_4, CType(4, Short))
        Me.Txt_simei.SetIndex(_Txt_simei_5, CType(5, Short))
        Me.Txt_simei.SetIndex(_Txt_simei_6, CType(6, Short))
        Me.Txt_simei.SetIndex(_Txt_simei_7, CType(7, Short))
        Me.Txt_simei.SetIndex(_Txt_simei_8, CType(8, Short))
        Me.Txt_simei.SetIndex(_Txt_simei_9, CType(9, Short))
        CType(Me.Txt_simei, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Txt_jiko, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Txt_hoken, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Txt_goukei, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Txt_edaban, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
#End Region
End Class
