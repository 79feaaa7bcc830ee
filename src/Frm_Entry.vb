' Declares the designer half of an entry form: public event-raising list boxes, text boxes, a
' combo box and a button, plus private flags for control-array, key-lock and initialization state.
' The constructor builds the controls through InitializeComponent, and Dispose releases the
' component container before the base form cleans up.
Imports Kokuhoren.Common.Ctl_TextBox
Imports Kokuhoren.Common.Supp

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class Frm_Entry
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' WithEvents lets Handles clauses in this class attach event handlers to these controls.
    ''' </summary>
    Public WithEvents Lst_Treatment As System.Windows.Forms.ListBox
    Public WithEvents Txt_PublicPay2 As System.Windows.Forms.TextBox
    Public WithEvents Txt_PublicPay1 As System.Windows.Forms.TextBox
    Public WithEvents Lst_City As System.Windows.Forms.ListBox
    Public WithEvents Txt_Eda As System.Windows.Forms.TextBox
    Public WithEvents Cmd_Link As System.Windows.Forms.Button
    Public WithEvents Lst_Rate As System.Windows.Forms.ListBox
    Public WithEvents Txt_City As System.Windows.Forms.TextBox
    Public WithEvents Txt_Diagonosis As System.Windows.Forms.TextBox
    Public WithEvents Txt_Diagonosis_Y As System.Windows.Forms.TextBox
    Public WithEvents Cbo_Diagonosis As System.Windows.Forms.ComboBox

    Private loControlName() As Control      'コントロール配列
    Private loCNT As Short                  'コントロールカウンタ
    Private loClick As Boolean              '登録クリック
    Private loKeyLock As Boolean            'キーダウンロック
    Private loDay As Boolean                '生年日日単一キーロック
    Private loOnLoad As Boolean             '実行時の抑止措置

    Private loOnInitial As Boolean          '初期処理中フラグ

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Only an explicit Dispose call releases the container, because a finalizer call passes
        ' Disposing as False and leaves managed components alone.
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs in both cases, so the form's own resources are released either way.
        MyBase.Dispose(Disposing)
    End Sub
End Class
