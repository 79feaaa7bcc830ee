' Edits the T_設定 row that holds the institution type, an institution number split over four boxes,
' a name, an insurance type, a hospitalization class and a treatment-department code, and saves it
' through DAO. Load fills the combos and the list through lofncSetCombo. lofncInitial then copies
' the stored row into the controls while loFormLoad is set, and the joined number is kept in
' loSvKikanNo. While the user types, a box that reaches its length moves focus onward, Enter moves
' to the next control through losubNextfocus, and the number boxes accept only digits. Register
' runs lofncInputCheck, then in one transaction empties T_データ if the joined number changed and
' edits or adds the T_設定 row. The treatment box filters Lst_Treatment by code prefix as it
' changes, and loClick tells those handlers whether the code came from a list click.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports System

Friend Class Frm_Est
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Control list filled by losubControlmember at load and passed with loCNT to losubNextfocus on
    ''' Enter; ReDim with loCNT makes loCNT + 1 slots, indexes 0 to loCNT.
    ''' </summary>
    Dim loControlName() As System.Windows.Forms.Control
    ''' <summary>
    ''' Number of controls on the form, taken once in Frm_Est_Load.
    ''' </summary>
    Dim loCNT As Short

    ''' <summary>
    ''' True from a click in Lst_Treatment until the next Txt_Treatment_Leave. While it is set,
    ''' Txt_Treatment_TextChanged keeps the label and skips auto-completion, and Txt_Treatment_Leave
    ''' skips its prefix search.
    ''' </summary>
    Dim loClick As Boolean

    ''' <summary>
    ''' Set only around the lofncInitial call in Load; each TextChanged handler returns at once
    ''' while it is True, so filling the boxes neither moves focus nor refilters Lst_Treatment.
    ''' </summary>
    Dim loFormLoad As Boolean       '初期処理中か

    ''' <summary>
    ''' Pref, Mark, No and Eda joined as last loaded or saved, for example "46", "1", "0001234" and
    ''' "" give "4610001234"; Cmd_Reg_Click compares the current join against it to decide whether
    ''' T_データ must be emptied.
    ''' </summary>
    Dim loSvKikanNo As String


    ''' <summary>
    ''' Reads the code before the first colon of the chosen item and opens or locks the number boxes
    ''' to match. Code 1, or text with no colon, opens Pref, Mark and No, clears and locks Eda and
    ''' puts "46" in Pref. Code 2 clears and locks Pref and Mark and opens No and Eda. Any other
    ''' code leaves the boxes as they are.
    ''' </summary>
    Private Sub Cbo_Type_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cbo_Type.SelectedIndexChanged

        On Error GoTo LblError

        Dim L_sType As Short
        Dim L_sCode As String

        ' Example: "2:name" has its colon at 2, giving code "2"; text without a colon gives 0 and
        ' the empty code.
        L_sType = InStr(Cbo_Type.Text, ":")
        If L_sType > 0 Then
            L_sCode = VB.Left(Cbo_Type.Text, L_sType - 1)
        Else
            L_sCode = ""
        End If

        Select Case L_sCode
            Case "1", ""
                Txt_No_Pref.ReadOnly = False
                Txt_No_Pref.Enabled = True
                Txt_No_Pref.BackColor = lofncOleColor(&H80000005)

                Txt_No_Mark.ReadOnly = False
                Txt_No_Mark.Enabled = True
                Txt_No_Mark.BackColor = lofncOleColor(&H80000005)

                Txt_No.ReadOnly = False
                Txt_No.Enabled = True
                Txt_No.BackColor = lofncOleColor(&H80000005)

                Txt_No_Eda.Text = ""
                Txt_No_Eda.ReadOnly = True
                Txt_No_Eda.Enabled = False
                Txt_No_Eda.BackColor = lofncOleColor(&H8000000F)

                ' Set after the boxes are opened; outside loading this text change reaches
                ' Txt_No_Pref_TextChanged, whose two-character rule moves focus to Txt_No_Mark.
                Txt_No_Pref.Text = "46"

            Case "2"
                Txt_No_Pref.Text = ""
                Txt_No_Pref.ReadOnly = True
                Txt_No_Pref.Enabled = False
                Txt_No_Pref.BackColor = lofncOleColor(&H8000000F)

                Txt_No_Mark.Text = ""
                Txt_No_Mark.ReadOnly = True
                Txt_No_Mark.Enabled = False
                Txt_No_Mark.BackColor = lofncOleColor(&H8000000F)

                Txt_No.ReadOnly = False
                Txt_No.Enabled = True
                Txt_No.BackColor = lofncOleColor(&H80000005)

                Txt_No_Eda.ReadOnly = False
                Txt_No_Eda.Enabled = True
                Txt_No_Eda.BackColor = lofncOleColor(&H80000005)
        End Select

        Exit Sub

LblError:
        Call MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")

    End Sub

    Private Sub Cmd_End_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd_End.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Nothing is written unless lofncInputCheck passes. Then, inside wkSess's transaction, the
    ''' data table is emptied when the number changed and the T_設定 row is written. After that the
    ''' form is refilled from the saved row and closed.
    ''' </summary>
    Private Sub Cmd_Reg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd_Reg.Click

        On Error GoTo LblError

        Dim sType As Short
        Dim sInsurance As Short
        Dim sHospitalization As Short

        Dim strPref As String
        Dim strMark As String
        Dim strNo As String
        Dim strEda As String


        strPref = ""
        strMark = ""
        strNo = ""
        strEda = ""

        ' Checked before BeginTrans, so a rejected form never opens a transaction.
        If lofncInputCheck = False Then Exit Sub

        wkSess.BeginTrans()

        ' Compared before anything is written, so answering No rolls back a transaction that has
        ' changed nothing.
        If loSvKikanNo <> Txt_No_Pref.Text & Txt_No_Mark.Text & Txt_No.Text & Txt_No_Eda.Text Then
            '2019/01/26 メッセージはじめ
            If MsgBox("機関番号が変更されたので、入力画面にてすでに入力されているデータは削除されます。" & vbCrLf & "よろしいですか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.Exclamation Or MsgBoxStyle.DefaultButton2, "処理確認") = MsgBoxResult.Yes Then
                '2019/01/26 メッセージ終り
                gbSess.Execute("DELETE FROM T_データ")
            Else
                wkSess.Rollback()
                Exit Sub
            End If
        End If

        ' A code stays 0 when its combo text has no colon or starts with one; pos > 1 needs at
        ' least one character before the colon.
        sType = 0
        sInsurance = 0
        sHospitalization = 0

        Dim pos As Short
        pos = InStr(Cbo_Type.Text, ":")
        If pos > 1 Then
            ' Option Strict Off converts the prefix text to Short here; a prefix that is not a
            ' number raises an error and goes to LblError, which rolls back.
            sType = VB.Left(Cbo_Type.Text, pos - 1)
        End If

        pos = InStr(Cbo_Insurance.Text, ":")
        If pos > 1 Then
            sInsurance = VB.Left(Cbo_Insurance.Text, pos - 1)
        End If

        pos = InStr(Cbo_Hospitalization.Text, ":")
        If pos > 1 Then
            sHospitalization = VB.Left(Cbo_Hospitalization.Text, pos - 1)
        End If

        ' Only the fields of the chosen type are filled. Type 1 saves Pref, Mark and No with Eda
        ' empty, type 2 saves No and Eda with Pref and Mark empty, and any other type saves all
        ' four as empty strings.
        Select Case sType
            Case 1
                strPref = Txt_No_Pref.Text
                strMark = Txt_No_Mark.Text
                strNo = Txt_No.Text
            Case 2
                strNo = Txt_No.Text
                strEda = Txt_No_Eda.Text
        End Select

        Dim strSql As String
        Dim strMsg As String
        strSql = ""
        ' Rows are counted first to choose between Edit and AddNew; when rows exist, Edit changes
        ' the record the dynaset is positioned on after opening.
        strSql = strSql & "SELECT count(*) as cnt FROM T_設定 " & vbCr
        Dim rsUser As DAO.Recordset
        rsUser = gbSess.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)
        Dim bln入力済み As Boolean
        With rsUser
            If .Fields("cnt").Value <> 0 Then
                bln入力済み = True
            End If
        End With
        Call rsUser.Close()
        rsUser = Nothing

        strSql = ""
        strSql = strSql & "SELECT * FROM T_設定 " & vbCr
        rsUser = gbSess.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)
        With rsUser
            If bln入力済み = True Then
                .Edit()
            Else
                .AddNew()
            End If

            .Fields("kencd").Value = strPref
            .Fields("tencd").Value = strMark
            .Fields("eda").Value = strEda
            .Fields("type").Value = sType
            .Fields("no").Value = strNo
            .Fields("name").Value = Txt_Name.Text
            .Fields("insurance").Value = sInsurance

            ' An empty hospitalization combo is stored as NULL rather than as the parsed 0.
            If Cbo_Hospitalization.Text = "" Then
                .Fields("hospitalization").Value = DBNull.Value
            Else
                .Fields("hospitalization").Value = sHospitalization
            End If

            ' The code is kept only when Lbl_TreatmentName holds a name, which means it matched a
            ' list item; Txt_Treatment_Leave has already cleared the box in the other case.
            If Lbl_TreatmentName.Text = "" Then
                .Fields("treatment").Value = DBNull.Value
            Else
                .Fields("treatment").Value = Txt_Treatment.Text
            End If

            Call .Update()
        End With
        Call rsUser.Close()
        rsUser = Nothing

        ' loSvKikanNo takes the new number only after the commit, so a failed save keeps comparing
        ' against the previous number.
        wkSess.CommitTrans()
        loSvKikanNo = Txt_No_Pref.Text & Txt_No_Mark.Text & Txt_No.Text & Txt_No_Eda.Text
        ' The rollback in LblError must not run after the commit, so later errors go straight to
        ' the message at LblCommitted.
        On Error GoTo LblCommitted

        strMsg = ""
        strMsg = strMsg & "登録が完了しました。" & vbCr
        Call MsgBox(strMsg, MsgBoxStyle.Information, "処理確認")
        ' Refills the controls from the row just saved; loFormLoad is False now, so their
        ' TextChanged handlers run while the boxes are filled.
        If lofncInitial() = False Then Exit Sub
        Cbo_Type.Focus()
        Me.Close()

        Exit Sub

LblError:
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        ' Any failure between BeginTrans and the commit rolls back both the T_データ delete and the
        ' T_設定 write. A failure after the commit is only reported.
        wkSess.Rollback()
LblCommitted:
        Call MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
    End Sub

    ''' <summary>
    ''' A click splits the item at its first colon: the text after it goes to the label and the text
    ''' before it to Txt_Treatment. For example "12:name" gives "12" and "name". The item must
    ''' contain a colon.
    ''' </summary>
    Private Sub Lst_Treatment_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Lst_Treatment.SelectedIndexChanged

        If Lst_Treatment.SelectedIndex >= 0 Then

            ' Set before Txt_Treatment.Text changes, so Txt_Treatment_TextChanged keeps the label
            ' set on the next line and does not auto-complete.
            loClick = True

            Lbl_TreatmentName.Text = Mid(VB6.GetItemString(Lst_Treatment, Lst_Treatment.SelectedIndex), InStr(VB6.GetItemString(Lst_Treatment, Lst_Treatment.SelectedIndex), ":") + 1)
            Txt_Treatment.Text = VB.Left(VB6.GetItemString(Lst_Treatment, Lst_Treatment.SelectedIndex), InStr(VB6.GetItemString(Lst_Treatment, Lst_Treatment.SelectedIndex), ":") - 1)


            ' Hidden after a pick; Txt_Treatment_Enter shows it again.
            Lst_Treatment.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' With KeyPreview on, the form sees each key before the focused control. Enter (13) moves
    ''' focus in the order held in loControlName, and other keys are left alone.
    ''' </summary>
    Private Sub Frm_Est_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        On Error GoTo LblError

        If KeyCode = 13 Then
            Call losubNextfocus(Me, loControlName, loCNT)
            KeyCode = 0
        End If

        Exit Sub

LblError:
        Call MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")

    End Sub

    ''' <summary>
    ''' Order matters. The control list is built first, then every combo and the list are filled,
    ''' and only after that can lofncInitial select stored codes in them. A failed fill ends the
    ''' load early, leaving KeyPreview off.
    ''' </summary>
    Private Sub Frm_Est_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        loCNT = Me.Controls.Count
        ReDim loControlName(loCNT)

        Call losubControlmember(Me, loControlName)

        If lofncSetCombo("T_機関種別", Cbo_Type) = False Then Exit Sub
        If lofncSetCombo("T_保険種別", Cbo_Insurance) = False Then Exit Sub
        If lofncSetCombo("T_入外区分", Cbo_Hospitalization) = False Then Exit Sub
        If lofncSetCombo("T_診療科", Lst_Treatment) = False Then Exit Sub


        ' Raised only around lofncInitial, so the auto-advance and filter handlers ignore the
        ' texts it sets.
        loFormLoad = True

        If lofncInitial() = False Then Exit Sub

        ' Baseline for the changed-number check in Cmd_Reg_Click, taken once the stored values are
        ' in the boxes.
        loSvKikanNo = Txt_No_Pref.Text & Txt_No_Mark.Text & Txt_No.Text & Txt_No_Eda.Text

        loFormLoad = False

        ' Set last, so Frm_Est_KeyDown handles Enter only after loading has finished.
        Me.KeyPreview = True
    End Sub

    ''' <summary>
    ''' When the name reaches 20 characters, focus moves to Cbo_Insurance.
    ''' </summary>
    Private Sub Txt_Name_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_Name.TextChanged

        On Error GoTo LblError

        If loFormLoad = True Then Exit Sub

        If Len(Txt_Name.Text) = 20 Then
            Cbo_Insurance.Focus()
        End If

        Exit Sub

LblError:
        Call MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
    End Sub

    ''' <summary>
    ''' Selects all text on entry so that typing replaces it; the number boxes do the same on entry.
    ''' </summary>
    Private Sub Txt_Name_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_Name.Enter

        On Error GoTo LblError

        Txt_Name.SelectionStart = 0
        Txt_Name.SelectionLength = Len(Txt_Name.Text)

        Exit Sub

LblError:
        Call MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
    End Sub

    ''' <summary>
    ''' Swallows Enter in the name box by turning it into character 0 and marking the event handled;
    ''' every other key reaches the box unchanged.
    ''' </summary>
    Private Sub Txt_Name_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Txt_Name.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        On Error GoTo LblError

        'リターンキーが押されたときは数値を０にする
        If KeyAscii = 13 Then
            KeyAscii = 0
        End If

        GoTo LblIgnore
LblError:

        Call MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
' Shared exit, also reached after an error, so the key is still written back to the event.
LblIgnore:
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' A non-blank name must pass losubChkZenkaku; if it fails, the message is shown and focus
    ''' returns to the box. A blank name is left for lofncInputCheck to report.
    ''' </summary>
    Private Sub Txt_Name_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_Name.Leave
        Dim strMsg As String

        On Error GoTo LblError


        If Trim(Txt_Name.Text) <> "" Then
            If losubChkZenkaku(Txt_Name.Text) = False Then
                strMsg = ""
                strMsg = strMsg & "氏名は全角で入力してください" & vbCr
                Call MsgBox(strMsg, MsgBoxStyle.Critical, "処理確認")
                Txt_Name.Focus()
            End If
        End If

        Exit Sub

LblError:
        Call MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")


    End Sub

    ''' <summary>
    ''' At seven characters focus goes to Txt_No_Eda when it is enabled (type 2), and to Txt_Name
    ''' otherwise.
    ''' </summary>
    Private Sub Txt_No_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_No.TextChanged

        On Error GoTo LblError

        If loFormLoad = True Then Exit Sub

        If Len(Txt_No.Text) = 7 Then
            If Txt_No_Eda.Enabled = True Then
                Txt_No_Eda.Focus()
            Else
                Txt_Name.Focus()
            End If
        End If

        Exit Sub

LblError:
        Call MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")

    End Sub

    ''' <summary>
    ''' Eda takes one character, so any single character moves focus to Txt_Name.
    ''' </summary>
    Private Sub Txt_No_Eda_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_No_Eda.TextChanged

        On Error GoTo LblError

        If loFormLoad = True Then Exit Sub

        If Len(Txt_No_Eda.Text) = 1 Then
            Txt_Name.Focus()
        End If

        Exit Sub

LblError:
        Call MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
    End Sub

    Private Sub Txt_No_Eda_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_No_Eda.Enter

        On Error GoTo LblError

        Txt_No_Eda.SelectionStart = 0
        Txt_No_Eda.SelectionLength = Len(Txt_No_Eda.Text)

        Exit Sub

LblError:
        Call MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
    End Sub

    Private Sub Txt_No_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_No.Enter
        On Error GoTo LblError

        Txt_No.SelectionStart = 0
        Txt_No.SelectionLength = Len(Txt_No.Text)

        Exit Sub

LblError:
        Call MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
    End Sub

    ''' <summary>
    ''' Pads a numeric entry to seven digits, for example "123" becomes "0000123", which is the
    ''' layout the check digit in lofncInputCheck reads. When the text changes, the new length of 7
    ''' makes Txt_No_TextChanged move focus as if the number had been typed.
    ''' </summary>
    Private Sub Txt_No_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_No.Leave

        On Error GoTo LblError

        Txt_No.Text = VB6.Format(Txt_No.Text, "0000000")

        Exit Sub

LblError:
        Call MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
    End Sub

    ''' <summary>
    ''' One character completes Mark and moves focus to Txt_No.
    ''' </summary>
    Private Sub Txt_No_Mark_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_No_Mark.TextChanged

        On Error GoTo LblError
        If loFormLoad = True Then Exit Sub

        If Len(Txt_No_Mark.Text) = 1 Then
            Txt_No.Focus()
        End If

        Exit Sub

LblError:
        Call MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")

    End Sub

    Private Sub Txt_No_Mark_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_No_Mark.Enter
        On Error GoTo LblError

        Txt_No_Mark.SelectionStart = 0
        Txt_No_Mark.SelectionLength = Len(Txt_No_Mark.Text)

        Exit Sub

LblError:
        Call MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
    End Sub

    ''' <summary>
    ''' Two characters complete Pref and move focus to Txt_No_Mark; this also happens when code sets
    ''' "46" outside loading.
    ''' </summary>
    Private Sub Txt_No_Pref_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_No_Pref.TextChanged
        On Error GoTo LblError

        If loFormLoad = True Then Exit Sub

        If Len(Txt_No_Pref.Text) = 2 Then
            Txt_No_Mark.Focus()
        End If

        Exit Sub

LblError:
        Call MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
    End Sub

    Private Sub Txt_No_Pref_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_No_Pref.Enter
        On Error GoTo LblError

        Txt_No_Pref.SelectionStart = 0
        Txt_No_Pref.SelectionLength = Len(Txt_No_Pref.Text)

        Exit Sub

LblError:
        Call MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
    End Sub

    ''' <summary>
    ''' Digit filter for the code box. Backspace passes, Enter is dropped, and any character that
    ''' does not match [0-9] is replaced by character 0 and marked handled, so the box never
    ''' receives it.
    ''' </summary>
    Private Sub Txt_Treatment_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Txt_Treatment.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        Const BS As Short = 8
        On Error GoTo LblError

        'BackSpaceキーが押されたときは処理を終了します
        If KeyAscii = BS Then
            GoTo LblIgnore
        End If

        'リターンキーが押されたときは数値を０にする
        If KeyAscii = 13 Then
            KeyAscii = 0
            GoTo LblIgnore
        End If

        '数字以外は入力を認めない
        If Chr(KeyAscii) Like "[0-9]" = False Then
            KeyAscii = 0
        End If

        GoTo LblIgnore
LblError:

        Call MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
LblIgnore:
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' When the code was typed, this fills Lbl_TreatmentName from the list; a code that matched no
    ''' item is then cleared, so only a recognised code reaches Cmd_Reg_Click. After a list click it
    ''' only resets loClick, since the label is already set.
    ''' </summary>
    Private Sub Txt_Treatment_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_Treatment.Leave

        Dim sCnt As Short

        If Txt_Treatment.Text <> "" Then
            If loClick = False Then
                ' The first listed code that starts with the text: item 0 once TextChanged has
                ' filtered the list, and the stored code's own item on load, when it has not.
                For sCnt = 0 To Lst_Treatment.Items.Count - 1
                    ' StartsWith tests the whole "code:name" item, so a partial code such as "1"
                    ' takes the first item whose code begins with 1.
                    If VB6.GetItemString(Lst_Treatment, sCnt).StartsWith(Txt_Treatment.Text) Then
                        Lbl_TreatmentName.Text = Mid(VB6.GetItemString(Lst_Treatment, sCnt), InStr(VB6.GetItemString(Lst_Treatment, sCnt), ":") + 1)
                        Exit For
                    End If
                Next
            Else
                loClick = False
            End If
        End If

        ' Clears the box when the code matched nothing and the label stayed empty.
        If Lbl_TreatmentName.Text = "" Then
            Txt_Treatment.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Each change empties Lst_Treatment and refills it with the T_診療科 rows whose code starts with
    ''' the text, using Jet's * wildcard with quotes doubled. A typed prefix that leaves exactly one
    ''' row completes the code and the label from that row. Example: with items "01" and "02",
    ''' typing "0" keeps both; then typing "1" leaves only "01", fills the label, and the length of
    ''' 2 sends focus to Cmd_Reg.
    ''' </summary>
    Private Sub Txt_Treatment_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_Treatment.TextChanged

        Dim strCode As String

        On Error GoTo LblError

        If loFormLoad = True Then Exit Sub

        ' A typed change makes the shown name stale; a change made by a list click keeps the name
        ' the click just set.
        If loClick = False Then
            Lbl_TreatmentName.Text = ""
        End If

        strCode = Txt_Treatment.Text

        ' Lst_Treatment_SelectedIndexChanged ignores the -1 this raises, so clearing the selection
        ' leaves the treatment controls untouched.
        Lst_Treatment.SelectedIndex = -1
        Do While True
            If Lst_Treatment.Items.Count = 0 Then
                Exit Do
            End If

            Lst_Treatment.Items.RemoveAt(0)
        Loop

        If lofncSetCombo("SELECT * FROM T_診療科 Where (T_診療科.code) Like '" & Replace(strCode, "'", "''") & "*'", Lst_Treatment) = True Then
            ' Setting Text here runs this handler again with the full code, which repeats the
            ' lookup before control returns.
            If loClick = False And Lst_Treatment.Items.Count = 1 Then
                Lbl_TreatmentName.Text = Mid(VB6.GetItemString(Lst_Treatment, 0), InStr(VB6.GetItemString(Lst_Treatment, 0), ":") + 1)
                Txt_Treatment.Text = VB.Left(VB6.GetItemString(Lst_Treatment, 0), InStr(VB6.GetItemString(Lst_Treatment, 0), ":") - 1)
            End If
        End If


        ' A length of 2 is taken as a finished code, and focus jumps to Cmd_Reg.
        If Len(Txt_Treatment.Text) = 2 Then
            Cmd_Reg.Focus()
        End If

        Exit Sub

LblError:
        Call MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
    End Sub

    ''' <summary>
    ''' Shows the filter list each time the code box is entered; picking an item hides it again.
    ''' </summary>
    Private Sub Txt_Treatment_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_Treatment.Enter

        Txt_Treatment.SelectionStart = 0
        Txt_Treatment.SelectionLength = Len(Txt_Treatment.Text)

        Lst_Treatment.Visible = True

    End Sub

    ''' <summary>
    ''' Same digit filter as Txt_Treatment_KeyPress: Backspace and 0 to 9 pass, and Enter and
    ''' anything else are dropped.
    ''' </summary>
    Private Sub Txt_No_Pref_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Txt_No_Pref.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        Const BS As Short = 8
        On Error GoTo LblError

        'BackSpaceキーが押されたときは処理を終了します
        If KeyAscii = BS Then
            GoTo LblIgnore
        End If

        'リターンキーが押されたときは数値を０にする
        If KeyAscii = 13 Then
            KeyAscii = 0
            GoTo LblIgnore
        End If

        '数字以外は入力を認めない
        If Chr(KeyAscii) Like "[0-9]" = False Then
            KeyAscii = 0
        End If

        GoTo LblIgnore
LblError:

        Call MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
LblIgnore:
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Digits and Backspace only, as in Txt_Treatment_KeyPress.
    ''' </summary>
    Private Sub Txt_No_Mark_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Txt_No_Mark.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        Const BS As Short = 8
        On Error GoTo LblError

        'BackSpaceキーが押されたときは処理を終了します
        If KeyAscii = BS Then
            GoTo LblIgnore
        End If

        'リターンキーが押されたときは数値を０にする
        If KeyAscii = 13 Then
            KeyAscii = 0
            GoTo LblIgnore
        End If

        '数字以外は入力を認めない
        If Chr(KeyAscii) Like "[0-9]" = False Then
            KeyAscii = 0
        End If

        GoTo LblIgnore
LblError:

        Call MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
LblIgnore:
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Digits and Backspace only; Txt_No_Leave later pads what was typed to seven digits.
    ''' </summary>
    Private Sub Txt_No_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Txt_No.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        Const BS As Short = 8
        On Error GoTo LblError

        'BackSpaceキーが押されたときは処理を終了します
        If KeyAscii = BS Then
            GoTo LblIgnore
        End If

        'リターンキーが押されたときは数値を０にする
        If KeyAscii = 13 Then
            KeyAscii = 0
            GoTo LblIgnore
        End If

        '数字以外は入力を認めない
        If Chr(KeyAscii) Like "[0-9]" = False Then
            KeyAscii = 0
        End If

        GoTo LblIgnore
LblError:

        Call MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
LblIgnore:
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Digits and Backspace only, as in the other number boxes.
    ''' </summary>
    Private Sub Txt_No_Eda_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Txt_No_Eda.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        Const BS As Short = 8
        On Error GoTo LblError

        'BackSpaceキーが押されたときは処理を終了します
        If KeyAscii = BS Then
            GoTo LblIgnore
        End If

        'リターンキーが押されたときは数値を０にする
        If KeyAscii = 13 Then
            KeyAscii = 0
            GoTo LblIgnore
        End If

        '数字以外は入力を認めない
        If Chr(KeyAscii) Like "[0-9]" = False Then
            KeyAscii = 0
        End If

        GoTo LblIgnore
LblError:

        Call MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
LblIgnore:
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Checks every required field without stopping at the first failure. Each bad control is
    ''' painted COM_RED, its ERR01 message is added to szMsgAry and the first one is recorded in
    ''' typ_FirstErr; each good control goes back through losubEntRepaint. Any failure gives one
    ''' combined message and False. A clean form gets the check-digit test for type 1 and returns
    ''' True unless the user declines. Hospitalization and treatment are not required here.
    ''' </summary>
    Private Function lofncInputCheck() As Boolean

        On Error GoTo LblError

        Dim pos As Short
        Dim strMsgCode As String

        Dim lRet As Short
        Dim strNo As String

        Dim strMsgInput As String

        strMsgInput = ""

        '入力領域の初期化
        typ_FirstErr.obErrControl = Nothing
        typ_FirstErr.szErrMsgNo = ""
        szMsgAry = ""

        ' iErrFlg becomes 1 on any failed check below and decides the outcome at the end.
        iErrFlg = 0

        If Cbo_Type.SelectedIndex < 0 Then
            Call lofncComMessageArray("ERR01", szMsgAry, False, "機関種別", "")
            Call losubCheckFirstErr(typ_FirstErr, Cbo_Type, "ERR01", "機関種別", "")

            Cbo_Type.BackColor = System.Drawing.ColorTranslator.FromOle(COM_RED)
            Cbo_Type.Focus()
            iErrFlg = 1

        Else
            Call losubEntRepaint(Me, Cbo_Type)
        End If

        pos = InStr(Cbo_Type.Text, ":")
        If pos > 0 Then
            strMsgCode = VB.Left(Cbo_Type.Text, pos - 1)
        Else
            strMsgCode = ""
        End If

        ' The required boxes follow the type code: 1 needs Pref (exactly two characters), Mark and
        ' No, all numeric; 2 needs No and Eda, both numeric.
        Select Case strMsgCode
            Case "1"
                If IsDBNull(Txt_No_Pref.Text) = True Or Trim(Txt_No_Pref.Text) = "" Or IsNumeric(Txt_No_Pref.Text) = False Or Len(Trim(Txt_No_Pref.Text)) <> 2 Then
                    Call lofncComMessageArray("ERR01", szMsgAry, False, "県区分", "")
                    Call losubCheckFirstErr(typ_FirstErr, Txt_No_Pref, "ERR01", "県区分", "")
                    Txt_No_Pref.Focus()

                    Txt_No_Pref.BackColor = System.Drawing.ColorTranslator.FromOle(COM_RED)
                    iErrFlg = 1
                Else
                    Call losubEntRepaint(Me, Txt_No_Pref)
                End If

                If IsDBNull(Txt_No_Mark.Text) = True Or Trim(Txt_No_Mark.Text) = "" Or IsNumeric(Txt_No_Mark.Text) = False Then
                    Call lofncComMessageArray("ERR01", szMsgAry, False, "点数区分", "")
                    Call losubCheckFirstErr(typ_FirstErr, Txt_No_Mark, "ERR01", "点数区分", "")
                    Txt_No_Mark.Focus()

                    Txt_No_Mark.BackColor = System.Drawing.ColorTranslator.FromOle(COM_RED)
                    iErrFlg = 1
                Else
                    Call losubEntRepaint(Me, Txt_No_Mark)
                End If

                If IsDBNull(Txt_No.Text) = True Or Trim(Txt_No.Text) = "" Or IsNumeric(Txt_No.Text) = False Then
                    Call lofncComMessageArray("ERR01", szMsgAry, False, "機関番号", "")
                    Call losubCheckFirstErr(typ_FirstErr, Txt_No, "ERR01", "機関番号", "")
                    Txt_No.Focus()

                    Txt_No.BackColor = System.Drawing.ColorTranslator.FromOle(COM_RED)
                    iErrFlg = 1
                Else
                    Call losubEntRepaint(Me, Txt_No)
                End If

            Case "2"
                If IsDBNull(Txt_No.Text) = True Or Trim(Txt_No.Text) = "" Or IsNumeric(Txt_No.Text) = False Then
                    Call lofncComMessageArray("ERR01", szMsgAry, False, "機関番号", "")
                    Call losubCheckFirstErr(typ_FirstErr, Txt_No, "ERR01", "機関番号", "")
                    Txt_No.Focus()

                    Txt_No.BackColor = System.Drawing.ColorTranslator.FromOle(COM_RED)
                    iErrFlg = 1
                Else
                    Call losubEntRepaint(Me, Txt_No)
                End If

                If IsDBNull(Txt_No_Eda.Text) = True Or Trim(Txt_No_Eda.Text) = "" Or IsNumeric(Txt_No_Eda.Text) = False Then
                    Call lofncComMessageArray("ERR01", szMsgAry, False, "枝番号", "")
                    Call losubCheckFirstErr(typ_FirstErr, Txt_No_Eda, "ERR01", "枝番号", "")
                    Txt_No_Eda.Focus()

                    Txt_No_Eda.BackColor = System.Drawing.ColorTranslator.FromOle(COM_RED)
                    iErrFlg = 1
                Else
                    Call losubEntRepaint(Me, Txt_No_Eda)
                End If

        End Select

        If IsDBNull(Txt_Name.Text) = True Or Trim(Txt_Name.Text) = "" Then
            Call lofncComMessageArray("ERR01", szMsgAry, False, "名称", "")
            Call losubCheckFirstErr(typ_FirstErr, Txt_Name, "ERR01", "名称", "")
            Txt_Name.Focus()

            Txt_Name.BackColor = System.Drawing.ColorTranslator.FromOle(COM_RED)
            iErrFlg = 1
        Else
            Call losubEntRepaint(Me, Txt_Name)
        End If

        If Cbo_Insurance.SelectedIndex < 0 Then
            Call lofncComMessageArray("ERR01", szMsgAry, False, "保険種別", "")
            Call losubCheckFirstErr(typ_FirstErr, Cbo_Insurance, "ERR01", "保険種別", "")

            Cbo_Insurance.BackColor = System.Drawing.ColorTranslator.FromOle(COM_RED)
            Cbo_Insurance.Focus()
            iErrFlg = 1
        Else
            Call losubEntRepaint(Me, Cbo_Insurance)
        End If


        ' The result stays False on this path, and control falls through to the focusing step
        ' below.
        If iErrFlg = 1 Then
            lRet = lofncComMessageArray("", szMsgAry, True)
        Else
            ' Type 1 only. The check string is Pref, Mark, "00" and the first six digits of No,
            ' and its computed digit must equal the last character of No. Example: "46", "1" and
            ' "1234567" give "46100123456", checked against "7". A mismatch only warns, and Yes
            ' keeps the number.
            If VB.Left(Cbo_Type.Text, 1) = 1 Then
                strNo = Txt_No_Pref.Text & Txt_No_Mark.Text & "00" & VB.Left(Txt_No.Text, 6)
                '2019/01/26 桁数修正はじめ
                '２桁追加
                If lofncCheckDigit(strNo) <> VB.Right(Trim(Txt_No.Text), 1) Then
                    '2019/01/26 桁数修正終り
                    strMsgInput = ""
                    strMsgInput = strMsgInput & "機関番号が間違っています。" & vbCr
                    strMsgInput = strMsgInput & "登録してもよろしいですか？" & vbCr
                    Dim strResult As String
                    strResult = CStr(MsgBox(strMsgInput, MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation, "入力チェック"))
                    ' No returns with the result still False, so Cmd_Reg_Click stops before any
                    ' transaction.
                    If strResult = CStr(MsgBoxResult.No) Then
                        Txt_No.Focus()
                        Exit Function
                    End If
                End If
            End If
            lofncInputCheck = True
            Exit Function
        End If


        If iErrFlg = 1 Then
            ' Each failing check called Focus, leaving focus on the last failure; this returns
            ' focus to the first failure recorded and selects its text when it is not a combo.
            typ_FirstErr.obErrControl.Focus()
            If TypeOf typ_FirstErr.obErrControl Is System.Windows.Forms.ComboBox = False Then
                CType(typ_FirstErr.obErrControl, System.Windows.Forms.TextBox).SelectionStart = 0
                CType(typ_FirstErr.obErrControl, System.Windows.Forms.TextBox).SelectionLength = Len(typ_FirstErr.obErrControl.Text)
            End If
        End If

        Exit Function

LblError:
        Call MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")

    End Function

    ''' <summary>
    ''' Resets every input, then copies the T_設定 row into the controls when one exists; an empty
    ''' table leaves the type 1 layout with "46" in Pref. Returns True only when it reaches the end,
    ''' and it has no error handler of its own, so a failure passes to the caller.
    ''' </summary>
    Private Function lofncInitial() As Boolean

        Dim strSql As String
        Dim strType As String

        Dim strInsurance As String
        Dim strHospitalization As String

        strType = ""

        lofncInitial = False

        ' When the index actually changes, this runs Cbo_Type_SelectedIndexChanged, which sets the
        ' box layout for the first type before any stored values are written.
        Cbo_Type.SelectedIndex = 0
        Txt_No_Pref.Text = ""
        Txt_No_Mark.Text = ""
        Txt_No.Text = ""
        Txt_No_Eda.Text = ""

        Txt_Name.Text = ""
        Cbo_Insurance.SelectedIndex = -1
        Cbo_Hospitalization.SelectedIndex = -1

        Txt_Treatment.Text = ""
        Lbl_TreatmentName.Text = ""

        Txt_Name.BackColor = lofncOleColor(&H80000005)
        Cmd_Reg.Enabled = True

        strSql = ""
        strSql = strSql & "SELECT * FROM T_設定 " & vbCr
        Dim rsUser As DAO.Recordset
        rsUser = gbSess.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenSnapshot)
        With rsUser
            If .EOF = False Then


                If IsDBNull(rsUser.Fields("type").Value) = True Then
                    strType = 0
                    Call lofncSelectComboList(Cbo_Type, strType)
                Else
                    ' The type is selected first so that its change handler opens or locks the
                    ' boxes and resets Pref before the stored texts below overwrite them.
                    Call lofncSelectComboList(Cbo_Type, .Fields("type").Value)
                End If

                ' strType is still empty unless the stored type was NULL, and lofncSelectComboList
                ' returns at once on a blank code, so this call only repeats the "0" selection.
                Call lofncSelectComboList(Cbo_Type, strType)

                If .Fields("type").Value = 2 Then
                    Txt_No_Pref.Text = ""
                    Txt_No_Mark.Text = ""
                    Txt_No.Text = IIf(IsDBNull(.Fields("no").Value), "", .Fields("no").Value)
                    Txt_No_Eda.Text = IIf(IsDBNull(.Fields("eda").Value), "", .Fields("eda").Value)
                    Txt_Name.Text = IIf(IsDBNull(.Fields("name").Value), "", .Fields("name").Value)
                ElseIf .Fields("type").Value = 1 Then
                    Txt_No_Pref.Text = IIf(IsDBNull(.Fields("kencd").Value), "", .Fields("kencd").Value)
                    Txt_No_Mark.Text = IIf(IsDBNull(.Fields("tencd").Value), "", .Fields("tencd").Value)
                    Txt_No.Text = IIf(IsDBNull(.Fields("no").Value), "", .Fields("no").Value)
                    Txt_No_Eda.Text = ""
                    Txt_Name.Text = IIf(IsDBNull(.Fields("name").Value), "", .Fields("name").Value)
                End If

                If IsDBNull(rsUser.Fields("treatment").Value) = True Then
                    Txt_Treatment.Text = ""
                Else
                    Txt_Treatment.Text = .Fields("treatment").Value
                End If

                ' Calls the Leave lookup directly so the label shows the name for the stored code;
                ' a code that matches no item is cleared from the box.
                Txt_Treatment_Leave(Txt_Treatment, New System.EventArgs())


                If IsDBNull(rsUser.Fields("insurance").Value) = True Then
                    ' A NULL insurance or hospitalization is looked up as code "0"; if no item has
                    ' that code, the combo stays unselected from the reset above.
                    strInsurance = 0
                    Call lofncSelectComboList(Cbo_Insurance, strInsurance)
                Else
                    Call lofncSelectComboList(Cbo_Insurance, .Fields("insurance").Value)
                End If


                If IsDBNull(rsUser.Fields("hospitalization").Value) = True Then
                    strHospitalization = 0
                    Call lofncSelectComboList(Cbo_Hospitalization, strHospitalization)
                Else
                    Call lofncSelectComboList(Cbo_Hospitalization, .Fields("hospitalization").Value)
                End If

            Else

                ' The same layout that Cbo_Type_SelectedIndexChanged gives for code 1, applied
                ' here directly.
                Txt_No_Pref.ReadOnly = False
                Txt_No_Pref.Enabled = True

                Txt_No_Pref.BackColor = lofncOleColor(&H80000005)

                Txt_No_Mark.ReadOnly = False
                Txt_No_Mark.Enabled = True
                Txt_No_Mark.BackColor = lofncOleColor(&H80000005)

                Txt_No.ReadOnly = False
                Txt_No.Enabled = True
                Txt_No.BackColor = lofncOleColor(&H80000005)

                Txt_No_Eda.Text = ""
                Txt_No_Eda.ReadOnly = True
                Txt_No_Eda.Enabled = False
                Txt_No_Eda.BackColor = lofncOleColor(&H8000000F)

                Txt_No_Pref.Text = "46"

            End If

        End With
        Call rsUser.Close()
        rsUser = Nothing


        lofncInitial = True

    End Function

    ''' <summary>
    ''' Selects the first item whose text before the first colon equals wkCode exactly, using the
    ''' whole text when there is no colon, and returns True. A blank code or no match returns False
    ''' and leaves the selection alone. Example: "2" matches "2:name" but not "21:name".
    ''' </summary>
    Private Function lofncSelectComboList(ByRef obCombo As System.Windows.Forms.ComboBox, ByRef wkCode As String) As Boolean

        On Error GoTo LblError

        Dim sCnt As Short
        Dim sKigo As Short

        lofncSelectComboList = False

        If Trim(wkCode) = "" Then
            Exit Function
        End If

        For sCnt = 0 To obCombo.Items.Count - 1

            sKigo = InStr(VB6.GetItemString(obCombo, sCnt), ":")

            If sKigo > 0 Then
                sKigo = sKigo - 1
            Else
                sKigo = Len(VB6.GetItemString(obCombo, sCnt))
            End If

            If wkCode = VB.Left(VB6.GetItemString(obCombo, sCnt), sKigo) Then
                obCombo.SelectedIndex = sCnt
                lofncSelectComboList = True
                Exit Function
            End If
        Next

        Exit Function

LblError:

        Call MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
    End Function
End Class
