<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Est
#Region "Windows フォーム デザイナで必要です。"
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Public WithEvents Lst_Treatment As System.Windows.Forms.ListBox
    Public WithEvents Txt_Treatment As System.Windows.Forms.TextBox
    Public WithEvents Cbo_Type As System.Windows.Forms.ComboBox
    Public WithEvents Txt_No_Pref As System.Windows.Forms.TextBox
    Public WithEvents Txt_No_Mark As System.Windows.Forms.TextBox
    Public WithEvents Txt_No As System.Windows.Forms.TextBox
    Public WithEvents Txt_Name As System.Windows.Forms.TextBox
    Public WithEvents Cbo_Insurance As System.Windows.Forms.ComboBox
    Public WithEvents Cbo_Hospitalization As System.Windows.Forms.ComboBox
    Public WithEvents Txt_No_Eda As System.Windows.Forms.TextBox
    Public WithEvents Cmd_End As System.Windows.Forms.Button
    Public WithEvents Cmd_Reg As System.Windows.Forms.Button
    Public WithEvents Lbl_TreatmentName As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Lbl_InsureKnd As System.Windows.Forms.Label
    Public WithEvents Lbl_OgnNo As System.Windows.Forms.Label
    Public WithEvents Lbl_OrganKnd As System.Windows.Forms.Label
    Public WithEvents Lbl_Name As System.Windows.Forms.Label
    Public WithEvents Lbl_Clinic As System.Windows.Forms.Label
    Public WithEvents Lbl_Kbn As System.Windows.Forms.Label
    Public ToolTip1 As System.Windows.Forms.ToolTip

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Lst_Treatment = New System.Windows.Forms.ListBox
        Me.Txt_Treatment = New System.Windows.Forms.TextBox
        Me.Cbo_Type = New System.Windows.Forms.ComboBox
        Me.Txt_No_Pref = New System.Windows.Forms.TextBox
        Me.Txt_No_Mark = New System.Windows.Forms.TextBox
        Me.Txt_No = New System.Windows.Forms.TextBox
        Me.Txt_Name = New System.Windows.Forms.TextBox
        Me.Cbo_Insurance = New System.Windows.Forms.ComboBox
        Me.Cbo_Hospitalization = New System.Windows.Forms.ComboBox
        Me.Txt_No_Eda = New System.Windows.Forms.TextBox
        Me.Cmd_End = New System.Windows.Forms.Button
        Me.Cmd_Reg = New System.Windows.Forms.Button
        Me.Lbl_TreatmentName = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Lbl_InsureKnd = New System.Windows.Forms.Label
        Me.Lbl_OgnNo = New System.Windows.Forms.Label
        Me.Lbl_OrganKnd = New System.Windows.Forms.Label
        Me.Lbl_Name = New System.Windows.Forms.Label
        Me.Lbl_Clinic = New System.Windows.Forms.Label
        Me.Lbl_Kbn = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Lst_Treatment
        '
        Me.Lst_Treatment.BackColor = System.Drawing.SystemColors.Window
        Me.Lst_Treatment.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lst_Treatment.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lst_Treatment.ItemHeight = 12
        Me.Lst_Treatment.Location = New System.Drawing.Point(128, 234)
        Me.Lst_Treatment.Name = "Lst_Treatment"
        Me.Lst_Treatment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lst_Treatment.Size = New System.Drawing.Size(161, 136)
        Me.Lst_Treatment.TabIndex = 19
        Me.Lst_Treatment.Visible = False
        '
        'Txt_Treatment
        '
        Me.Txt_Treatment.AcceptsReturn = True
        Me.Txt_Treatment.BackColor = System.Drawing.SystemColors.Window
        Me.Txt_Treatment.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Txt_Treatment.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_Treatment.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Txt_Treatment.Location = New System.Drawing.Point(128, 212)
        Me.Txt_Treatment.MaxLength = 5
        Me.Txt_Treatment.Name = "Txt_Treatment"
        Me.Txt_Treatment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Txt_Treatment.Size = New System.Drawing.Size(33, 20)
        Me.Txt_Treatment.TabIndex = 8
        '
        'Cbo_Type
        '
        Me.Cbo_Type.BackColor = System.Drawing.SystemColors.Window
        Me.Cbo_Type.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cbo_Type.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbo_Type.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Cbo_Type.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Cbo_Type.Location = New System.Drawing.Point(128, 16)
        Me.Cbo_Type.Name = "Cbo_Type"
        Me.Cbo_Type.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cbo_Type.Size = New System.Drawing.Size(105, 21)
        Me.Cbo_Type.TabIndex = 0
        '
        'Txt_No_Pref
        '
        Me.Txt_No_Pref.AcceptsReturn = True
        Me.Txt_No_Pref.BackColor = System.Drawing.SystemColors.Window
        Me.Txt_No_Pref.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Txt_No_Pref.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_No_Pref.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Txt_No_Pref.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Txt_No_Pref.Location = New System.Drawing.Point(128, 48)
        Me.Txt_No_Pref.MaxLength = 5
        Me.Txt_No_Pref.Name = "Txt_No_Pref"
        Me.Txt_No_Pref.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Txt_No_Pref.Size = New System.Drawing.Size(25, 20)
        Me.Txt_No_Pref.TabIndex = 1
        Me.Txt_No_Pref.Text = "99"
        '
        'Txt_No_Mark
        '
        Me.Txt_No_Mark.AcceptsReturn = True
        Me.Txt_No_Mark.BackColor = System.Drawing.SystemColors.Window
        Me.Txt_No_Mark.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Txt_No_Mark.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_No_Mark.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Txt_No_Mark.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Txt_No_Mark.Location = New System.Drawing.Point(152, 48)
        Me.Txt_No_Mark.MaxLength = 3
        Me.Txt_No_Mark.Name = "Txt_No_Mark"
        Me.Txt_No_Mark.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Txt_No_Mark.Size = New System.Drawing.Size(17, 20)
        Me.Txt_No_Mark.TabIndex = 2
        Me.Txt_No_Mark.Text = "9"
        '
        'Txt_No
        '
        Me.Txt_No.AcceptsReturn = True
        Me.Txt_No.BackColor = System.Drawing.SystemColors.Window
        Me.Txt_No.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Txt_No.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_No.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Txt_No.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Txt_No.Location = New System.Drawing.Point(168, 48)
        Me.Txt_No.MaxLength = 10
        Me.Txt_No.Name = "Txt_No"
        Me.Txt_No.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Txt_No.Size = New System.Drawing.Size(65, 20)
        Me.Txt_No.TabIndex = 3
        Me.Txt_No.Text = "9999999"
        '
        'Txt_Name
        '
        Me.Txt_Name.AcceptsReturn = True
        Me.Txt_Name.BackColor = System.Drawing.SystemColors.Window
        Me.Txt_Name.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Txt_Name.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_Name.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Txt_Name.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.Txt_Name.Location = New System.Drawing.Point(128, 88)
        Me.Txt_Name.MaxLength = 20
        Me.Txt_Name.Name = "Txt_Name"
        Me.Txt_Name.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Txt_Name.Size = New System.Drawing.Size(289, 20)
        Me.Txt_Name.TabIndex = 5
        Me.Txt_Name.Text = "ＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮ"
        '
        'Cbo_Insurance
        '
        Me.Cbo_Insurance.BackColor = System.Drawing.SystemColors.Window
        Me.Cbo_Insurance.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cbo_Insurance.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbo_Insurance.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Cbo_Insurance.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Cbo_Insurance.Location = New System.Drawing.Point(128, 130)
        Me.Cbo_Insurance.Name = "Cbo_Insurance"
        Me.Cbo_Insurance.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cbo_Insurance.Size = New System.Drawing.Size(73, 21)
        Me.Cbo_Insurance.TabIndex = 6
        '
        'Cbo_Hospitalization
        '
        Me.Cbo_Hospitalization.BackColor = System.Drawing.SystemColors.Window
        Me.Cbo_Hospitalization.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cbo_Hospitalization.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbo_Hospitalization.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Cbo_Hospitalization.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Cbo_Hospitalization.Location = New System.Drawing.Point(128, 170)
        Me.Cbo_Hospitalization.Name = "Cbo_Hospitalization"
        Me.Cbo_Hospitalization.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cbo_Hospitalization.Size = New System.Drawing.Size(89, 21)
        Me.Cbo_Hospitalization.TabIndex = 7
        '
        'Txt_No_Eda
        '
        Me.Txt_No_Eda.AcceptsReturn = True
        Me.Txt_No_Eda.BackColor = System.Drawing.SystemColors.Window
        Me.Txt_No_Eda.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Txt_No_Eda.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_No_Eda.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Txt_No_Eda.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Txt_No_Eda.Location = New System.Drawing.Point(256, 48)
        Me.Txt_No_Eda.MaxLength = 3
        Me.Txt_No_Eda.Name = "Txt_No_Eda"
        Me.Txt_No_Eda.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Txt_No_Eda.Size = New System.Drawing.Size(17, 20)
        Me.Txt_No_Eda.TabIndex = 4
        Me.Txt_No_Eda.Text = "9"
        '
        'Cmd_End
        '
        Me.Cmd_End.BackColor = System.Drawing.SystemColors.Control
        Me.Cmd_End.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cmd_End.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Cmd_End.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cmd_End.Location = New System.Drawing.Point(416, 327)
        Me.Cmd_End.Name = "Cmd_End"
        Me.Cmd_End.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cmd_End.Size = New System.Drawing.Size(73, 33)
        Me.Cmd_End.TabIndex = 10
        Me.Cmd_End.Text = "終了"
        Me.Cmd_End.UseVisualStyleBackColor = False
        '
        'Cmd_Reg
        '
        Me.Cmd_Reg.BackColor = System.Drawing.SystemColors.Control
        Me.Cmd_Reg.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cmd_Reg.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Cmd_Reg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cmd_Reg.Location = New System.Drawing.Point(320, 327)
        Me.Cmd_Reg.Name = "Cmd_Reg"
        Me.Cmd_Reg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cmd_Reg.Size = New System.Drawing.Size(73, 33)
        Me.Cmd_Reg.TabIndex = 9
        Me.Cmd_Reg.Text = "登録"
        Me.Cmd_Reg.UseVisualStyleBackColor = False
        '
        'Lbl_TreatmentName
        '
        Me.Lbl_TreatmentName.BackColor = System.Drawing.SystemColors.Control
        Me.Lbl_TreatmentName.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbl_TreatmentName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbl_TreatmentName.Location = New System.Drawing.Point(164, 216)
        Me.Lbl_TreatmentName.Name = "Lbl_TreatmentName"
        Me.Lbl_TreatmentName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lbl_TreatmentName.Size = New System.Drawing.Size(121, 17)
        Me.Lbl_TreatmentName.TabIndex = 18
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(232, 53)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(17, 17)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "-"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Lbl_InsureKnd
        '
        Me.Lbl_InsureKnd.BackColor = System.Drawing.SystemColors.Control
        Me.Lbl_InsureKnd.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbl_InsureKnd.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lbl_InsureKnd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbl_InsureKnd.Location = New System.Drawing.Point(8, 132)
        Me.Lbl_InsureKnd.Name = "Lbl_InsureKnd"
        Me.Lbl_InsureKnd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lbl_InsureKnd.Size = New System.Drawing.Size(105, 17)
        Me.Lbl_InsureKnd.TabIndex = 16
        Me.Lbl_InsureKnd.Text = "保険種別"
        Me.Lbl_InsureKnd.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Lbl_OgnNo
        '
        Me.Lbl_OgnNo.BackColor = System.Drawing.SystemColors.Control
        Me.Lbl_OgnNo.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbl_OgnNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lbl_OgnNo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbl_OgnNo.Location = New System.Drawing.Point(8, 55)
        Me.Lbl_OgnNo.Name = "Lbl_OgnNo"
        Me.Lbl_OgnNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lbl_OgnNo.Size = New System.Drawing.Size(105, 17)
        Me.Lbl_OgnNo.TabIndex = 15
        Me.Lbl_OgnNo.Text = "機関番号"
        Me.Lbl_OgnNo.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Lbl_OrganKnd
        '
        Me.Lbl_OrganKnd.BackColor = System.Drawing.SystemColors.Control
        Me.Lbl_OrganKnd.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbl_OrganKnd.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lbl_OrganKnd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbl_OrganKnd.Location = New System.Drawing.Point(8, 19)
        Me.Lbl_OrganKnd.Name = "Lbl_OrganKnd"
        Me.Lbl_OrganKnd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lbl_OrganKnd.Size = New System.Drawing.Size(105, 17)
        Me.Lbl_OrganKnd.TabIndex = 14
        Me.Lbl_OrganKnd.Text = "機関種別"
        Me.Lbl_OrganKnd.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Lbl_Name
        '
        Me.Lbl_Name.BackColor = System.Drawing.SystemColors.Control
        Me.Lbl_Name.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbl_Name.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lbl_Name.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbl_Name.Location = New System.Drawing.Point(8, 92)
        Me.Lbl_Name.Name = "Lbl_Name"
        Me.Lbl_Name.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lbl_Name.Size = New System.Drawing.Size(105, 17)
        Me.Lbl_Name.TabIndex = 13
        Me.Lbl_Name.Text = "名称"
        Me.Lbl_Name.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Lbl_Clinic
        '
        Me.Lbl_Clinic.BackColor = System.Drawing.SystemColors.Control
        Me.Lbl_Clinic.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbl_Clinic.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lbl_Clinic.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbl_Clinic.Location = New System.Drawing.Point(8, 213)
        Me.Lbl_Clinic.Name = "Lbl_Clinic"
        Me.Lbl_Clinic.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lbl_Clinic.Size = New System.Drawing.Size(105, 17)
        Me.Lbl_Clinic.TabIndex = 12
        Me.Lbl_Clinic.Text = "診療科"
        Me.Lbl_Clinic.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Lbl_Kbn
        '
        Me.Lbl_Kbn.BackColor = System.Drawing.SystemColors.Control
        Me.Lbl_Kbn.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbl_Kbn.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lbl_Kbn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbl_Kbn.Location = New System.Drawing.Point(8, 173)
        Me.Lbl_Kbn.Name = "Lbl_Kbn"
        Me.Lbl_Kbn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lbl_Kbn.Size = New System.Drawing.Size(105, 17)
        Me.Lbl_Kbn.TabIndex = 11
        Me.Lbl_Kbn.Text = "入外区分"
        Me.Lbl_Kbn.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Frm_Est
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(521, 382)
        Me.ControlBox = False
        Me.Controls.Add(Me.Lst_Treatment)
        Me.Controls.Add(Me.Txt_Treatment)
        Me.Controls.Add(Me.Cbo_Type)
        Me.Controls.Add(Me.Txt_No_Pref)
        Me.Controls.Add(Me.Txt_No_Mark)
        Me.Controls.Add(Me.Txt_No)
        Me.Controls.Add(Me.Txt_Name)
        Me.Controls.Add(Me.Cbo_Insurance)
        Me.Controls.Add(Me.Cbo_Hospitalization)
        Me.Controls.Add(Me.Txt_No_Eda)
        Me.Controls.Add(Me.Cmd_End)
        Me.Controls.Add(Me.Cmd_Reg)
        Me.Controls.Add(Me.Lbl_TreatmentName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Lbl_InsureKnd)
        Me.Controls.Add(Me.Lbl_OgnNo)
        Me.Controls.Add(Me.Lbl_OrganKnd)
        Me.Controls.Add(Me.Lbl_Name)
        Me.Controls.Add(Me.Lbl_Clinic)
        Me.Controls.Add(Me.Lbl_Kbn)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(10, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_Est"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "初期設定"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
