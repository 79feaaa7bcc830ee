' Holds the shared DAO connection, message tables and form helpers for a Windows Forms program
' that works on an Access database file kept next to the executable. Main allows a single
' instance, opens the database through lofncConnectDB, runs lofncMdbUpdate when T_基本 has seven
' fields, and then runs the menu form. Every recordset helper reads through gbSess, so
' lofncConnectDB must succeed before any of them is called. Com_GetErrMsgInfo turns a message ID
' and arguments into text. lofncComMessageArray either appends that text to a buffer or shows the
' buffer in one MsgBox, and losubCheckFirstErr records which erroring control comes first in tab
' order.
Option Strict Off
Option Explicit On

Module Mod_Main

    '------------------------------------------------------------------------------
    'グローバル
    '------------------------------------------------------------------------------
    Public gbSess As DAO.Database
    ''' <summary>
    ''' Workspace 0 of the engine, set together with gbSess by lofncConnectDB and closed together
    ''' with it by lofncDisConnect and lofncMdbUpdate.
    ''' </summary>
    Public wkSess As DAO.Workspace
    ''' <summary>
    ''' lofncComMessageArray returns these values when the user presses OK/Yes or Cancel/No.
    ''' </summary>
    Public Const COM_OK_BTN As Short = 2 '確認メッセージエラーでのボタン押下結果（OK時)
    Public Const COM_CAN_BTN As Short = 3 '確認メッセージエラーでのボタン押下結果（ｷｬﾝｾﾙ時）
    Public gbSQL As String          'SQL
    Public gbRequest As String      'リクエスト

    'ﾒｯｾｰｼﾞﾊﾞｯﾌｧｰｻｲｽﾞ
    Private Const COM_COMMON_MESSAGE_MAX As Short = 50
    'ｱﾌﾟﾘｹｰｼｮﾝﾒｯｾｰｼﾞﾊﾞｯﾌｧｰｻｲｽﾞ
    Private Const COM_AP_MESSAGE_MAX As Short = 163


    ''' <summary>
    ''' Status codes returned by Com_GetErrMsgInfo and lofncComMessageArray; 0 is also the default
    ''' Short return value.
    ''' </summary>
    Public Const COM_OK As Short = 0            '正常
    Public Const COM_ERR As Short = 1           '異常
    Public iErrFlg As Short          '初回エラーフラグ
    Public Const COM_RED As Integer = 255       '赤色（１文字でも入ってきれば）
    ''' <summary>
    ''' Records the control with the lowest TabIndex among the errors found so far, together with
    ''' its message ID; losubCheckFirstErr fills it.
    ''' </summary>
    Public Structure FIRSTERR
        Dim obErrControl As System.Windows.Forms.Control
        Dim szErrMsgNo As String
        Dim szErrMsg1 As String
        Dim szErrMsg2 As String
    End Structure

    ''' <summary>
    ''' Module-wide instance, which callers can pass ByRef to losubCheckFirstErr.
    ''' </summary>
    Public typ_FirstErr As FIRSTERR
    ''' <summary>
    ''' The szMsgAry parameter of lofncComMessageArray hides this field inside that function.
    ''' </summary>
    Public szMsgAry As String        'エラーメッセージ用配列

    ''' <summary>
    ''' One message definition, which Com_GetErrMsgInfo fills for a given ID.
    ''' </summary>
    Public Structure MSG_INF
        '-----------------------------------
        '   メッセージテーブル定義
        '-----------------------------------
        Dim szMsgID As String    'メッセージID
        ''' <summary>
        ''' lofncComMessageArray adds iBtn, iIcon, iFocus and iModal together to form the MsgBox
        ''' style, so each must be a MsgBoxStyle flag from a separate group.
        ''' </summary>
        Dim iBtn As Short        'ボタン情報
        Dim iIcon As Short       'アイコン情報
        Dim iFocus As Short      '最初のフォーカスボタン
        Dim iModal As Short      'モーダル情報
        Dim szBaseMsg As String  'メッセージ本体
    End Structure
    '
    '-----------------------------------
    '   メッセージテーブル設定用配列
    '-----------------------------------
    Public typMessageTbl(213) As MSG_INF

    '********************************************************************************
    '   機能      : main
    '
    '   返り値    : なし
    '
    '   機能説明  : メイン処理
    '
    '   備考      : 
    '********************************************************************************
    <STAThread()>
    Public Sub Main()
        '二重起動チェック
        Dim createdNew As Boolean
        ' Initial ownership is requested and createdNew reports whether this process made the
        ' mutex. The name is built from the install folder and assembly name, so copies in
        ' different folders can run side by side. Backslashes become slashes because a backslash
        ' in a mutex name is reserved for the Global\ or Local\ namespace prefix.
        Dim mutex As New System.Threading.Mutex(True, Replace(My.Application.Info.DirectoryPath, "\", "/") & "_" & My.Application.Info.AssemblyName, createdNew)
        Dim szInfo As String

        Try
            ' Another running instance already holds the mutex, so this one shows a notice and
            ' returns; the Finally block still disposes the handle.
            If Not createdNew Then
                szInfo = ""
                szInfo = szInfo & "乳幼児医療自動償還システムは起動済みです。" & Chr(13)
                szInfo = szInfo & "2重起動はできません。"
                MsgBox(szInfo, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "処理確認")
                Exit Sub
            End If

            ' Both handlers are registered before any form is created, so an exception on the UI
            ' thread or anywhere in the AppDomain shows the generic error dialog.
            AddHandler Application.ThreadException, AddressOf Application_ThreadException
            AddHandler System.Threading.Thread.GetDomain.UnhandledException, AddressOf Application_UnhandledException
            Application.EnableVisualStyles()
            Application.SetCompatibleTextRenderingDefault(False)

            ' End stops the process at once, so no form is shown without an open gbSess.
            If lofncConnectDB() = False Then
                szInfo = ""
                szInfo = szInfo & "データベースの接続に失敗しました。" & Chr(13)
                MsgBox(szInfo, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "処理確認")
                End
            End If

            'マスター更新処理
            Dim rs As DAO.Recordset
            ' Only the field count of T_基本 is read, and the snapshot is closed right away. Each
            ' start that finds exactly seven fields runs lofncMdbUpdate, which swaps in the new
            ' database file and copies the data across.
            rs = gbSess.OpenRecordset("SELECT * FROM T_基本", DAO.RecordsetTypeEnum.dbOpenSnapshot)
            Dim cnt As Short
            cnt = rs.Fields.Count
            rs.Close()
            rs = Nothing
            If cnt = 7 Then
                If lofncMdbUpdate() = False Then
                    szInfo = ""
                    szInfo = szInfo & "データベースのアップデートに失敗しました。" & Chr(13)
                    MsgBox(szInfo, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "処理確認")
                    End
                End If
            End If

            ' Blocks until the menu form closes. The settings save and mutex release after it run
            ' only on a normal exit.
            Application.Run(New Frm_Menu)
            My.Settings.Save()
            mutex.ReleaseMutex()
        Finally
            ' Runs on every path through the Try, including the early return for a second
            ' instance.
            If Not mutex Is Nothing Then mutex.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Shows the same fixed apology dialog for any unhandled exception on the Windows Forms thread;
    ''' the exception details are not shown.
    ''' </summary>
    Public Sub Application_ThreadException(ByVal sender As Object, ByVal e As System.Threading.ThreadExceptionEventArgs)
        showErrorMessage()
    End Sub
    ''' <summary>
    ''' ExceptionObject is typed as Object, so it is assigned to an Exception variable and the
    ''' dialog appears only when that value is not Nothing.
    ''' </summary>
    Public Sub Application_UnhandledException(ByVal sender As Object, ByVal e As System.UnhandledExceptionEventArgs)
        Dim oEx As Exception = e.ExceptionObject
        If Not oEx Is Nothing Then
            showErrorMessage()
        End If
    End Sub
    ''' <summary>
    ''' Uses MsgBoxSetForeground so the dialog comes to the front even when the error did not come
    ''' from the active window.
    ''' </summary>
    Private Sub showErrorMessage()
        MsgBox("大変申し訳ございません。アプリケーションでエラーが発生しました。" & vbCrLf & _
                "しばらくお待ちいただいてから、再度ご利用ください。" & vbCrLf & vbCrLf & _
                "改善しない場合は、ヘルプデスクまでお知らせください。", _
                MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxSetForeground, _
                "アプリケーションエラー")
    End Sub
    '********************************************************************************
    '   機能      : lofncConnectDB
    '
    '   返り値    : True=成功, False=失敗
    '
    '   機能説明  : データベースへの接続
    '
    '   備考      : 
    '********************************************************************************
    Public Function lofncConnectDB() As Boolean
        Const COM_SUBNAME As String = "lofncConnectDB"
        On Error GoTo lofncConnectDB_ERR

        ' The result stays False unless both assignments below succeed; on failure the handler
        ' also sets both globals to Nothing, so callers can test them.
        lofncConnectDB = False
        ' The file name is fixed and resolved against the executable's folder, so the working
        ' directory has no effect.
        gbSess = DAODBEngine_definst.OpenDatabase(My.Application.Info.DirectoryPath & "\Medic_ins.mdb")
        wkSess = DAODBEngine_definst.Workspaces.Item(0)

        lofncConnectDB = True
        Exit Function

lofncConnectDB_ERR:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
        gbSess = Nothing
        wkSess = Nothing
        Exit Function
    End Function

    '********************************************************************************
    '   機能      : lofncDisConnect
    '
    '   返り値    : True=成功, False=失敗
    '
    '   機能説明  : データベース接続断
    '
    '   備考      : 
    '********************************************************************************
    Public Function lofncDisConnect() As Boolean
        ' Closes the database first and then the workspace. An error in either shows the generic
        ' message and leaves the result False, and the globals may be left half-cleared.
        Const COM_SUBNAME As String = "lofncDisConnect"
        On Error GoTo lofncDisConnect_ERR

        lofncDisConnect = False

        gbSess.Close()
        gbSess = Nothing
        wkSess.Close()
        wkSess = Nothing

        lofncDisConnect = True
        Exit Function

lofncDisConnect_ERR:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
        Exit Function
    End Function
    ''' <summary>
    ''' Fills cmember so that the index of each slot equals a control's TabIndex, which lets
    ''' losubNextfocus walk the form by tab order. Only the form's direct Controls are scanned, so
    ''' controls inside containers are not included. Two controls with the same TabIndex leave only
    ''' the later one in that slot.
    ''' </summary>
    Public Sub losubControlmember(ByRef fname As Object, ByRef cmember() As System.Windows.Forms.Control)
        'コントロールの設定をする。
        Const COM_SUBNAME As String = "losubControlmember"
        On Error GoTo losubControlmember_ERR
        ' This replaces the handler set on the line above. A control whose TabIndex lies outside
        ' cmember's bounds is skipped with no message.
        On Error Resume Next

        Dim wCtrlCont As Short
        Dim wkIdx As Short
        Dim wkTabIndex As Short
        Dim szErrMsg1 As String
        Dim szErrMsg2 As String

        wCtrlCont = fname.Controls.Count
        For wkIdx = 0 To wCtrlCont - 1
            wkTabIndex = fname.Controls(wkIdx).TabIndex
            cmember(wkTabIndex) = fname.Controls(wkIdx)
        Next

        Exit Sub

losubControlmember_ERR:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
        Exit Sub
    End Sub
    ''' <summary>
    ''' Moves focus to the next control in tab order after the active one. wkCnt is the slot count
    ''' and the point where the index wraps to 0. Slots whose control has TabStop False are skipped.
    ''' For example, with wkCnt 5 and the active TabIndex at 4, the next index wraps to 0.
    ''' </summary>
    Public Sub losubNextfocus(ByRef fname As Object, ByRef cmember() As System.Windows.Forms.Control, ByRef wkCnt As Short)
        'Contorlにフォーカスを設定する。
        'fname;設定するForm
        'cmember;パラメータで渡されたコントロール
        Const COM_SUBNAME As String = "losubNextfocus"
        On Error GoTo losubNextfocus_ERR
        ' This replaces the _ERR handler. Any error, such as an empty cmember slot, clears Err and
        ' goes on to the next index instead of showing a message.
        On Error GoTo losubNextfocus_EXT

        Dim wIntervel As Short
        Dim wkcmd As Short

        ' The search starts after the active control's TabIndex, which must match its slot in
        ' cmember as losubControlmember filled it.
        wIntervel = fname.ActiveControl.TabIndex         '現在のコントロールポジション

LOOP_STR:
        wIntervel = wIntervel + 1        '次のコントロールへ

        If wIntervel = wkCnt Then
            wIntervel = 0
        End If

        If cmember(wIntervel).TabStop = False Then
            GoTo LOOP_STR
        End If
        cmember(wIntervel).Focus()

' A successful Focus call also reaches this label, but with Err.Number 0 it simply exits.
losubNextfocus_EXT:
        If Err.Number <> 0 Then
            Err.Clear()
            Resume LOOP_STR
        End If

        Exit Sub

losubNextfocus_ERR:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
        Exit Sub
    End Sub
    ''' <summary>
    ''' Fills a ComboBox with "code:name" items from the code and name columns of wkTbl, which may
    ''' be a table name or a SELECT, and stores each code as the item's ItemData. A code outside the
    ''' Short range raises an error, so the function shows the message and returns False.
    ''' </summary>
    Public Function lofncSetCombo(ByRef wkTbl As String, ByRef wkConbo As System.Windows.Forms.ComboBox) As Boolean
        'コンボボックスを設定する。
        Const COM_SUBNAME As String = "lofncSetCombo"
        On Error GoTo lofncSetCombo_ERR

        Dim rs As DAO.Recordset
        lofncSetCombo = False
        rs = gbSess.OpenRecordset(wkTbl, DAO.RecordsetTypeEnum.dbOpenSnapshot)

        ' When no rows come back, the function jumps to close and returns True, leaving the
        ' existing items in place.
        If rs.RecordCount = 0 Then GoTo lofnc_exit

        ' Clearing happens only after rows were found, so the combo is rebuilt from scratch each
        ' time. For example, code 3 with name "ABC" becomes the item "3:ABC" with ItemData 3.
        wkConbo.Items.Clear()
        While rs.EOF = False
            Dim wCode As Short
            Dim wStr As String
            wCode = rs.Fields("code").Value
            wStr = rs.Fields("name").Value

            wkConbo.Items.Add(CStr(wCode) & ":" & wStr)
            Microsoft.VisualBasic.Compatibility.VB6.SetItemData(wkConbo, wkConbo.Items.Count - 1, wCode)
            rs.MoveNext()
        End While

lofnc_exit:
        rs.Close()
        rs = Nothing
        lofncSetCombo = True
        Exit Function

lofncSetCombo_ERR:
        If Not rs Is Nothing Then rs.Close()
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
        Exit Function
    End Function
    ''' <summary>
    ''' Does the same as the ComboBox overload, but for a ListBox. The list is not cleared, so each
    ''' call appends below any items already there.
    ''' </summary>
    Public Function lofncSetCombo(ByRef wkTbl As String, ByRef wkList As System.Windows.Forms.ListBox) As Boolean
        'コンボボックスを設定する。
        Const COM_SUBNAME As String = "lofncSetCombo"
        On Error GoTo lofncSetCombo_ERR

        Dim rs As DAO.Recordset
        Dim wCode As Short
        Dim wStr As String

        lofncSetCombo = False
        rs = gbSess.OpenRecordset(wkTbl, DAO.RecordsetTypeEnum.dbOpenSnapshot)

        If rs.RecordCount = 0 Then GoTo lofncSetCombo_EXIT

        While rs.EOF = False
            wCode = rs.Fields("code").Value
            wStr = rs.Fields("name").Value

            wkList.Items.Add(CStr(wCode) & ":" & wStr)
            Microsoft.VisualBasic.Compatibility.VB6.SetItemData(wkList, wkList.Items.Count - 1, wCode)
            rs.MoveNext()
        End While

lofncSetCombo_EXIT:
        rs.Close()
        rs = Nothing
        lofncSetCombo = True
        Exit Function

lofncSetCombo_ERR:
        If Not rs Is Nothing Then rs.Close()
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
        Exit Function
    End Function
    ''' <summary>
    ''' Computes one check digit from the last 11 characters of wkNo, taken from the right after
    ''' reversing. Odd positions are doubled and their digits summed, and even positions are added
    ''' as they are. Missing or non-digit characters count as 0 through Val.
    ''' </summary>
    Public Function lofncCheckDigit(ByRef wkNo As String) As String
        Const COM_SUBNAME As String = "lofncCheckDigit"
        On Error GoTo lofncCheckDigit_ERR

        Dim wkStr As String
        Dim wkVal As String
        Dim wkA1 As String
        Dim Rtn_Value As Integer
        Dim wkCheck_Digit As String

        Dim wCNT As Short
        Dim w As String

        lofncCheckDigit = ""

        wkVal = StrReverse(wkNo)

        wkA1 = 0
        w = 0
        Rtn_Value = 0

        ' Positions 1, 3, 5, 7, 9 and 11 of the reversed string are doubled. Formatting with "00"
        ' makes Left plus Right the sum of the digits, for example 7 gives 14, then "14", then
        ' 1+4=5. With Option Strict Off, the numeric String pieces are added as numbers.
        For wCNT = 1 To 11 Step 2
            wkA1 = Val(Mid(wkVal, wCNT, 1)) * 2
            wkA1 = Format(Val(wkA1), "00")
            Rtn_Value = Rtn_Value + Left(wkA1, 1) + Right(wkA1, 1)
        Next

        ' Positions 2 through 10 add their digit unchanged, since "0d" gives 0+d. The total is at
        ' most 6×9 + 5×9 = 99, so it always fits in two digits.
        For wCNT = 2 To 10 Step 2
            w = Val(Mid(wkVal, wCNT, 1))
            w = Format(Val(w), "00")
            Rtn_Value = Rtn_Value + Left(w, 1) + Right(w, 1)
        Next

        Rtn_Value = Format(Rtn_Value, "00")
        ' Computes tens×10 minus units, and its last digit is (10 − units) mod 10. For example,
        ' "12345678901" reverses to "10987654321". The odd positions add up to 25 and the even
        ' positions to 20, for 45. Then 40 − 5 = 35, so the check digit is "5".
        Rtn_Value = CInt(Left(Rtn_Value, 1) * 10 - Right(Rtn_Value, 1))

        wkCheck_Digit = Right(Rtn_Value, 1)

        lofncCheckDigit = wkCheck_Digit

        Exit Function

lofncCheckDigit_ERR:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
        Exit Function
    End Function

    ''' <summary>
    ''' Resets the control's background to the system window colour, for example after an error
    ''' highlight. obForm is not read.
    ''' </summary>
    Public Sub losubEntRepaint(ByRef obForm As System.Windows.Forms.Form, ByRef ctlTarget As System.Windows.Forms.Control)
        ctlTarget.BackColor = lofncOleColor(&H80000005) 'SystemColorConstants.vbWindowBackgroundを返す
    End Sub
    ''' <summary>
    ''' Turns an OLE colour into a Color. The OLE system colours window background and button face
    ''' give SystemColors.Window and SystemColors.Control, which Mono's ColorTranslator.FromOle
    ''' does not map.
    ''' </summary>
    Public Function lofncOleColor(ByVal lngColor As Integer) As System.Drawing.Color
        Select Case lngColor
            Case &H80000005
                lofncOleColor = System.Drawing.SystemColors.Window
            Case &H8000000F
                lofncOleColor = System.Drawing.SystemColors.Control
            ' Any other value goes to FromOle, which reads the low bytes as red, green and blue
            ' from least significant upward, so COM_RED (255) gives pure red.
            Case Else
                lofncOleColor = System.Drawing.ColorTranslator.FromOle(lngColor)
        End Select
    End Function
    ''' <summary>
    ''' Has two modes. With bDspflg False, it formats message szErrCd with the ParamArray arguments
    ''' and appends the text and a newline to szMsgAry, returning COM_OK. With bDspflg True, it
    ''' shows the whole buffer in one MsgBox and returns COM_OK_BTN or COM_CAN_BTN. Callers can
    ''' collect several input errors and then show them together.
    ''' </summary>
    Public Function lofncComMessageArray(ByRef szErrCd As String, ByRef szMsgAry As String, ByRef bDspflg As Boolean, ByVal ParamArray szMsgArgs() As Object) As Short
        Const COM_SUBNAME As String = "lofncComMessageArray"
        On Error GoTo lofncComMessageArray_ERR

        Dim w_iStartIdx As Short        '文字列置換え用添字開始番号
        Dim w_iEndIdx As Short          '文字列置換え用添字以降番号
        Dim w_iSubIdx As Short          'ループカウント用
        Dim w_szMsgArgs() As String     '文字列置換え用配列
        Dim sREtbl(0) As String
        Dim typMsg As MSG_INF
        Dim I As Short
        Dim bRet As Short

        If bDspflg = True Then 'アプリケーションエラーの場合はメッセージ表示する
            Dim btnInfo As Short

            ' Com_GetErrMsgInfo starts every formatted message with "[ID]", so characters 2–6 of
            ' the buffer are the first message's ID. That message's button, icon and modality
            ' apply to the whole dialog.
            Call Com_GetErrMsgInfo(Mid(szMsgAry, 2, 5), typMsg, sREtbl)

            btnInfo = typMsg.iBtn + typMsg.iIcon + typMsg.iFocus + typMsg.iModal

            ' MsgBox returns 1 for OK, 6 for Yes, 2 for Cancel and 7 for No. Any other result
            ' falls through to the shared exit and returns the default 0, which equals COM_OK.
            Select Case MsgBox(szMsgAry, btnInfo, "入力チェック")
                Case 1, 6
                    lofncComMessageArray = COM_OK_BTN
                Case 2, 7
                    lofncComMessageArray = COM_CAN_BTN
                Case Else
                    GoTo lofncComMessageArray_END
            End Select

            Exit Function

lofncComMessageArray_END:

        Else        '基本エラーの場合はバッファに連結する処理
            ' An empty ParamArray has an upper bound of −1, so a one-slot array is built to give
            ' Com_GetErrMsgInfo a valid argument array.
            w_iStartIdx = LBound(szMsgArgs)
            w_iEndIdx = UBound(szMsgArgs)

            '-----------------------------------
            '   文字列連結処理のための配列へのセッティング
            '-----------------------------------
            If w_iEndIdx <> -1 Then 'szMsgArgsになにか入ってれば
                ReDim w_szMsgArgs(w_iEndIdx)
                For w_iSubIdx = w_iStartIdx To w_iEndIdx
                    w_szMsgArgs(w_iSubIdx) = szMsgArgs(w_iSubIdx)
                Next w_iSubIdx
            Else
                ReDim w_szMsgArgs(0)
            End If
            '-----------------------------------
            '   メッセージテーブル取得処理
            '-----------------------------------
            bRet = Com_GetErrMsgInfo(szErrCd, typMsg, w_szMsgArgs)

            ' The status from the lookup is not checked. An unknown ID leaves szBaseMsg empty, so
            ' only a newline is added to the buffer.
            szMsgAry = szMsgAry & typMsg.szBaseMsg & vbNewLine

            lofncComMessageArray = COM_OK
            Exit Function
        End If

        Exit Function
lofncComMessageArray_ERR:
        lofncComMessageArray = COM_ERR
    End Function

    ''' <summary>
    ''' Replaces the stored control when the new error's control has a smaller TabIndex. Ties keep
    ''' the earlier one. A stored control of Nothing is replaced by any non-Nothing control. When
    ''' nothing is stored yet, the new error is taken even if its control is Nothing. An empty
    ''' szErrMsgNo never changes anything.
    ''' </summary>
    Public Sub losubCheckFirstErr(ByRef typ_FirstErr As FIRSTERR, ByVal obControl As Object, ByVal szErrMsgNo As String, ByVal szErrMsg1 As String, ByVal szErrMsg2 As String)
        'エラーの場所を探す

        On Error GoTo losubCheckFirstErr_ERR

        ' A non-empty stored message ID means an error is already recorded; the new one must also
        ' have an ID before it is compared.
        If typ_FirstErr.szErrMsgNo <> "" And szErrMsgNo <> "" Then
            If Not typ_FirstErr.obErrControl Is Nothing And Not obControl Is Nothing Then
                If typ_FirstErr.obErrControl.TabIndex > obControl.TabIndex Then
                    typ_FirstErr.obErrControl = obControl
                    typ_FirstErr.szErrMsgNo = szErrMsgNo
                End If
            Else
                If obControl Is Nothing Then
                Else
                    typ_FirstErr.obErrControl = obControl
                    typ_FirstErr.szErrMsgNo = szErrMsgNo
                End If
            End If
        ElseIf szErrMsgNo <> "" Then
            typ_FirstErr.obErrControl = obControl
            typ_FirstErr.szErrMsgNo = szErrMsgNo
        End If

        Exit Sub

losubCheckFirstErr_ERR:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
        Exit Sub
    End Sub
    ''' <summary>
    ''' Looks up one of the six fixed IDs, ERR01 to ERR06, and fills typMsg. It then replaces each
    ''' %s in order with the next argument and each %n with a line break; both are matched without
    ''' regard to case. Finally it puts "[ID]" in front. An unknown ID returns COM_ERR and leaves
    ''' typMsg unchanged.
    ''' </summary>
    Public Function Com_GetErrMsgInfo(ByRef szMsgID As String, ByRef typMsg As MSG_INF, ByRef szMsgArgs() As String) As Short
        Const COM_SUBNAME As String = "com_GetErrMsgInfo"
        On Error GoTo Com_GetErrMsgInfo_ERR

        Dim I As Short, J As Short
        Dim wkReplace As Short
        Dim wkUB As Short
        Dim wkstr As String
        Dim wkReplacestr As String
        Dim wkLoof As Short
        Dim wkLen As Short
        Dim w_szMsgArgs() As String     '文字列置換え用配列

        'メッセージID
        Select Case szMsgID
            ' All six entries use an OK-only button, the Critical icon and SystemModal.
            Case "ERR01"
                typMsg.szMsgID = "ERR01"   'メッセージID
                typMsg.iBtn = 0 'ボタン情報
                typMsg.iIcon = MsgBoxStyle.Critical 'アイコン情報
                typMsg.iFocus = 0 '最初のフォーカスボタン
                typMsg.iModal = MsgBoxStyle.SystemModal 'モーダル情報
                typMsg.szBaseMsg = "%sは必ず入力してください。　" 'メッセージ本体
            Case "ERR02"
                typMsg.szMsgID = "ERR02"   'メッセージID
                typMsg.iBtn = 0 'ボタン情報
                typMsg.iIcon = MsgBoxStyle.Critical 'アイコン情報
                typMsg.iFocus = 0 '最初のフォーカスボタン
                typMsg.iModal = MsgBoxStyle.SystemModal 'モーダル情報
                typMsg.szBaseMsg = "%sの入力に誤りがあります。　" 'メッセージ本体
            Case "ERR03"
                typMsg.szMsgID = "ERR03"   'メッセージID
                typMsg.iBtn = 0 'ボタン情報
                typMsg.iIcon = MsgBoxStyle.Critical 'アイコン情報
                typMsg.iFocus = 0 '最初のフォーカスボタン
                typMsg.iModal = MsgBoxStyle.SystemModal 'モーダル情報
                typMsg.szBaseMsg = "%sに請求月より未来の年月が入力されています。　" 'メッセージ本体
            Case "ERR04"
                typMsg.szMsgID = "ERR04"   'メッセージID
                typMsg.iBtn = 0 'ボタン情報
                typMsg.iIcon = MsgBoxStyle.Critical 'アイコン情報
                typMsg.iFocus = 0 '最初のフォーカスボタン
                typMsg.iModal = MsgBoxStyle.SystemModal 'モーダル情報
                typMsg.szBaseMsg = "請求月にシステム日付より未来の年月が入力されています。　" 'メッセージ本体
            Case "ERR05"
                typMsg.szMsgID = "ERR05"   'メッセージID
                typMsg.iBtn = 0 'ボタン情報
                typMsg.iIcon = MsgBoxStyle.Critical 'アイコン情報
                typMsg.iFocus = 0 '最初のフォーカスボタン
                typMsg.iModal = MsgBoxStyle.SystemModal 'モーダル情報
                typMsg.szBaseMsg = "%sの値が最大値を超えています。　" 'メッセージ本体
            Case "ERR06"
                typMsg.szMsgID = "ERR06"   'メッセージID
                typMsg.iBtn = 0 'ボタン情報
                typMsg.iIcon = MsgBoxStyle.Critical 'アイコン情報
                typMsg.iFocus = 0 '最初のフォーカスボタン
                typMsg.iModal = MsgBoxStyle.SystemModal 'モーダル情報
                typMsg.szBaseMsg = "生年月日に実診療年月より未来の年月が入力されています。　" 'メッセージ本体
            Case Else
                GoTo Com_GetErrMsgInfo_EXT
        End Select

        '-----------------------------------
        '   文字列置換え処理
        '-----------------------------------
        wkstr = typMsg.szBaseMsg

        '置き換え対象数を求める（置き換え対象は%sまたは%nで定義）
        wkReplace = 0
        ' Counts the %s markers. Mid returns a single character at the last position, so a
        ' trailing "%" is never counted.
        For wkLoof = 1 To Len(wkstr)
            '２文字ずつ取得して"%s"って文字があったら
            If StrConv(Mid(wkstr, wkLoof, 2), VbStrConv.Lowercase) = "%s" Then
                wkReplace = wkReplace + 1 '置き換え対象数をカウントアップ
            End If
        Next
        '施パラの配列数を求める
        wkUB = UBound(szMsgArgs)

        ' The working array has one slot more than the marker count and receives the caller's
        ' elements from index 0. Unfilled slots stay Nothing, so extra markers become empty text.
        ' More arguments than slots raises an error and ends in COM_ERR.
        If wkReplace <> 0 Then
            '置き換え対象数
            ReDim w_szMsgArgs(wkReplace)
            '左詰で置換え対象数分だけコピー
            For wkLoof = I To wkUB
                w_szMsgArgs(wkLoof) = szMsgArgs(wkLoof)    'パラメータ配列
            Next
        Else
            ReDim w_szMsgArgs(0)
        End If

        'パラメータ配列の添字の始点を格納
        I = LBound(szMsgArgs)

        wkReplacestr = ""
        J = 0

        For wkLoof = 1 To Len(wkstr)
            If StrConv(Mid(wkstr, wkLoof, 2), VbStrConv.Lowercase) = "%s" Then '置き換え対象が最後に見つかったのは配列の何番目か
                wkReplacestr = wkReplacestr & w_szMsgArgs(J) '置き換えメッセージに追加
                wkLoof = wkLoof + 1 '%sの２バイト分進める
                J = J + 1
            Else
                ' A %n marker becomes CRLF; the extra loop step skips the marker's second
                ' character.
                If StrConv(Mid(wkstr, wkLoof, 2), VbStrConv.Lowercase) = "%n" Then
                    wkReplacestr = wkReplacestr & vbCrLf
                    wkLoof = wkLoof + 1 '%nの２バイト分進める
                Else
                    wkReplacestr = wkReplacestr & Mid(wkstr, wkLoof, 1)
                End If
            End If
        Next
        typMsg.szBaseMsg = "[" & szMsgID & "]" & wkReplacestr

        Com_GetErrMsgInfo = COM_OK
        Exit Function
Com_GetErrMsgInfo_EXT:
        Com_GetErrMsgInfo = COM_ERR
        Exit Function
Com_GetErrMsgInfo_ERR:
        Com_GetErrMsgInfo = COM_ERR
        Exit Function

    End Function
    ''' <summary>
    ''' Returns True only when every character takes more than one byte in code page 932
    ''' (Shift_JIS). It stops at the first single-byte character and returns False. An empty string
    ''' skips the loop and returns True.
    ''' </summary>
    Public Function losubChkZenkaku(ByVal wkChkStr As String) As Boolean
        Const COM_SUBNAME As String = "losubChkZenkaku"
        On Error GoTo losubChkZenkaku_ERR

        Dim wkLoof As Integer
        Dim wkLen As Integer
        Dim wkStr As String

        losubChkZenkaku = False

        wkLen = Len(wkChkStr)

        For wkLoof = 1 To wkLen
            wkStr = Mid(wkChkStr, wkLoof, 1)
            '半角（Shift_JISで1バイト）の文字があればFalse
            If System.Text.Encoding.GetEncoding(932).GetByteCount(wkStr) = 1 Then Exit Function
        Next
        losubChkZenkaku = True
        Exit Function

losubChkZenkaku_ERR:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
        Exit Function
    End Function
    ''' <summary>
    ''' Blank or all-space text exits before any assignment and returns False with no message. Text
    ''' that fails IsNumeric shows an error naming wkName, moves focus back to the control and
    ''' returns False. Only numeric text returns True.
    ''' </summary>
    Public Function lofncCheckNumeric(ByRef wkCTL As System.Windows.Forms.Control, ByRef wkName As String) As Boolean
        Const COM_SUBNAME As String = "lofncCheckNumeric"
        On Error GoTo lofncCheckNumeric_ERR

        Dim szMsg As String

        If Trim(wkCTL.Text) = "" Then
            Exit Function
        End If

        lofncCheckNumeric = False

        If IsNumeric(wkCTL.Text) = False Then
            szMsg = ""
            szMsg = szMsg & wkName & "の入力に誤りがあります" & Chr(13)
            MsgBox(szMsg, MsgBoxStyle.Exclamation, "処理確認")
            wkCTL.Focus()
            Exit Function
        End If

        lofncCheckNumeric = True

        Exit Function

lofncCheckNumeric_ERR:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
        Exit Function
    End Function
    ''' <summary>
    ''' Keeps the current database file as Medic_ins_OLD.mdb and copies Medic_ins_NEW.mdb over it.
    ''' It then replaces the contents of T_設定 and T_基本 in the new file with the rows from the old
    ''' one. Finally it reconnects the shared globals through lofncConnectDB.
    ''' </summary>
    Public Function lofncMdbUpdate() As Boolean
        Const COM_SUBNAME As String = "lofncMdbUpdate"
        On Error GoTo lofncMdbUpdate_ERR

        lofncMdbUpdate = False

        ' Both handles must be closed before FileCopy, because the open database file would block
        ' the overwrite.
        gbSess.Close()
        gbSess = Nothing
        wkSess.Close()
        wkSess = Nothing

        Dim w_str As String
        Dim w_rs As DAO.Recordset
        Dim intCount As Short

        ' The backup is made first, so the old data can still be read after the new file has
        ' replaced Medic_ins.mdb.
        FileCopy(My.Application.Info.DirectoryPath & "\Medic_ins.mdb", My.Application.Info.DirectoryPath & "\Medic_ins_OLD.mdb")
        FileCopy(My.Application.Info.DirectoryPath & "\Medic_ins_NEW.mdb", My.Application.Info.DirectoryPath & "\Medic_ins.mdb")

        gbSess = DAODBEngine_definst.OpenDatabase(My.Application.Info.DirectoryPath & "\Medic_ins.mdb")

        Dim w_rsOld As DAO.Recordset
        Dim wSessOld As DAO.Database

        wSessOld = DAODBEngine_definst.OpenDatabase(My.Application.Info.DirectoryPath & "\Medic_ins_OLD.mdb")

        '設定取込
        w_str = ""
        ' The rows that came with the new file are deleted first, so the table ends up holding
        ' only the rows copied from the old file.
        w_str = w_str & "DELETE * FROM T_設定"
        gbSess.Execute(w_str)

        w_str = ""
        w_str = w_str & "select * from T_設定"

        w_rs = gbSess.OpenRecordset(w_str, DAO.RecordsetTypeEnum.dbOpenDynaset)
        w_rsOld = wSessOld.OpenRecordset(w_str, DAO.RecordsetTypeEnum.dbOpenDynaset)

        intCount = w_rsOld.RecordCount
        If intCount = 0 Then
        Else
            w_rsOld.MoveFirst()

            While w_rsOld.EOF = False
                ' Each old row is copied field by field, so only the listed columns move across
                ' and any other column in the new table keeps its default. Ver is set to "1.10" on
                ' every copied row.
                w_rs.AddNew()
                w_rs.Fields("type").Value = w_rsOld.Fields("type").Value
                w_rs.Fields("kencd").Value = w_rsOld.Fields("kencd").Value
                w_rs.Fields("tencd").Value = w_rsOld.Fields("tencd").Value
                w_rs.Fields("no").Value = w_rsOld.Fields("no").Value
                w_rs.Fields("eda").Value = w_rsOld.Fields("eda").Value
                w_rs.Fields("name").Value = w_rsOld.Fields("name").Value
                w_rs.Fields("insurance").Value = w_rsOld.Fields("insurance").Value
                w_rs.Fields("hospitalization").Value = w_rsOld.Fields("hospitalization").Value
                w_rs.Fields("treatment").Value = w_rsOld.Fields("treatment").Value
                w_rs.Fields("request").Value = w_rsOld.Fields("request").Value
                w_rs.Fields("path").Value = w_rsOld.Fields("path").Value
                w_rs.Fields("Ver").Value = "1.10"
                w_rs.Update()

                w_rsOld.MoveNext()
            End While
            w_rs.Close()
            w_rs = Nothing
            w_rsOld.Close()
            w_rsOld = Nothing
        End If

        '基本マスター取込
        w_str = ""
        ' T_基本 is refilled the same way, copying the seven named columns from each old row.
        w_str = w_str & "DELETE * FROM T_基本"
        gbSess.Execute(w_str)

        w_str = ""
        w_str = w_str & "select * from T_基本"

        w_rs = gbSess.OpenRecordset(w_str, DAO.RecordsetTypeEnum.dbOpenDynaset)
        w_rsOld = wSessOld.OpenRecordset(w_str, DAO.RecordsetTypeEnum.dbOpenDynaset)

        intCount = w_rsOld.RecordCount
        If intCount = 0 Then
        Else
            w_rsOld.MoveFirst()

            While w_rsOld.EOF = False
                w_rs.AddNew()
                w_rs.Fields("code").Value = w_rsOld.Fields("code").Value
                w_rs.Fields("recipient").Value = w_rsOld.Fields("recipient").Value
                w_rs.Fields("name").Value = w_rsOld.Fields("name").Value
                w_rs.Fields("birthday").Value = w_rsOld.Fields("birthday").Value
                w_rs.Fields("n_insurance").Value = w_rsOld.Fields("n_insurance").Value
                w_rs.Fields("n_insurance_no").Value = w_rsOld.Fields("n_insurance_no").Value
                w_rs.Fields("n_ratio").Value = w_rsOld.Fields("n_ratio").Value
                w_rs.Update()
                w_rsOld.MoveNext()
            End While
            w_rs.Close()
            w_rs = Nothing
            w_rsOld.Close()
            w_rsOld = Nothing
        End If

        ' Both handles are closed before lofncConnectDB opens the database again. That call sets
        ' gbSess and wkSess again, because wkSess was cleared at the start.
        gbSess.Close()
        gbSess = Nothing
        wSessOld.Close()
        wSessOld = Nothing

        'データベースに接続
        If lofncConnectDB() = False Then
            w_str = ""
            w_str = w_str & "データベースの接続に失敗しました。" & Chr(13)
            MsgBox(w_str, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "処理確認")
            End
        End If

        ' True is reached only after the reconnect works, because a failed reconnect ends the
        ' process with End.
        lofncMdbUpdate = True

        Exit Function

lofncMdbUpdate_ERR:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
        Exit Function
    End Function

End Module
