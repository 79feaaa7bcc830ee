Imports System.Reflection
Imports Mono.Data.Sqlite

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Test helpers: a fresh Medic_ins.mdb made from src/Medic_ins.sql in the program folder, and a timer
''' that answers the modal dialogs a job opens.
''' </summary>
Friend Module Helpers

    Friend ReadOnly ProgramFolder As String = IO.Path.GetDirectoryName(GetType(Frm_Menu).Assembly.Location)

    ''' <summary>Replaces Medic_ins.mdb with a new one from the script and connects as the program does.</summary>
    Friend Sub FreshDatabase()
        If gbSess IsNot Nothing Then lofncDisConnect()
        Dim path = IO.Path.Combine(ProgramFolder, "Medic_ins.mdb")
        IO.File.Delete(path)
        Using conn As New SqliteConnection("Data Source=" & path & ";Version=3;")
            conn.Open()
            Using cmd = conn.CreateCommand()
                cmd.CommandText = IO.File.ReadAllText(IO.Path.Combine(ProgramFolder, "Medic_ins.sql"))
                cmd.ExecuteNonQuery()
            End Using
        End Using
        Assert.True(lofncConnectDB())
    End Sub

    Friend Function Scalar(ByVal sql As String) As Object
        Return gbSess.OpenRecordset(sql, DAO.RecordsetTypeEnum.dbOpenSnapshot).Fields(0).Value
    End Function

    ''' <summary>Settings of a type-1 institution (46, 1, 1234560: check digit right) and a billing month.</summary>
    Friend Sub Settings(ByVal request As String)
        gbSess.Execute("UPDATE T_設定 SET type = 1, kencd = '46', tencd = '1', no = '1234560', name = 'テスト医院', insurance = 1, request = '" & request & "'")
    End Sub

    Friend Sub Claim(ByVal recipient As String, ByVal diagnosis As String, ByVal request As String)
        gbSess.Execute("INSERT INTO T_基本 (code, recipient, name, birthday) VALUES ('6', '" & recipient & "', '鹿児島　太郎', '2018/04/01')")
        gbSess.Execute("INSERT INTO T_データ (code, recipient, diagnosis, eda, total, payment, request, insurance, insurance_no, hospitalization, ratio, treatment) " &
                       "VALUES ('6', '" & recipient & "', '" & diagnosis & "', 1, 1000, 3000, '" & request & "', 1, '46001', 2, 3, 2)")
    End Sub

    ''' <summary>
    ''' Runs a job while a timer answers its modal dialogs: a message box gets the next of answers
    ''' (then "OK") and its text is recorded; any other modal form is handed to onForm, then closed.
    ''' </summary>
    Friend Function WithDialogs(ByVal job As Action, Optional ByVal answers() As String = Nothing, Optional ByVal onForm As Action(Of Form) = Nothing) As List(Of String)
        Dim messages As New List(Of String)
        Dim pending As New Queue(Of String)(If(answers, New String() {}))
        Dim handling As New HashSet(Of Form)
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick,
            Sub()
                Dim top As Form = Nothing
                For Each f As Form In Application.OpenForms
                    If f.Modal Then top = f
                Next
                If top Is Nothing OrElse handling.Contains(top) Then Return
                Dim text = top.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                If text Is Nothing Then
                    handling.Add(top)
                    ' Run outside the Tick, so that the timer answers the dialogs onForm opens.
                    top.BeginInvoke(Sub()
                                        Try
                                            If onForm IsNot Nothing Then onForm(top)
                                        Catch ex As Exception
                                            messages.Add(ex.Message)
                                        End Try
                                        top.Close()
                                    End Sub)
                    Return
                End If
                messages.Add(CStr(text.GetValue(top)))
                Dim wanted = If(pending.Count > 0, pending.Dequeue(), "OK")
                For Each c As Control In top.Controls
                    If TypeOf c Is Button AndAlso c.Text = wanted Then DirectCast(c, Button).PerformClick() : Return
                Next
                top.Close()
            End Sub
        timer.Start()
        Try
            job()
        Finally
            timer.Stop()
            timer.Dispose()
        End Try
        Return messages
    End Function
End Module
