''' <summary>初期設定 (Frm_Est), opened from the main menu.</summary>
Public Class SettingsTests

    ''' <summary>
    ''' Opens the main menu and clicks its settings button, then fills the settings form with valid
    ''' values and clicks register. The answers are given to the dialogs in order. The collected
    ''' dialog texts are returned.
    ''' </summary>
    Private Function Register(ByVal number As String, ByVal answers() As String, Optional ByVal more As Action(Of Frm_Est) = Nothing) As List(Of String)
        Dim menu As New Frm_Menu
        WithDialogs(Sub() menu.Show())
        Dim messages = WithDialogs(
            Sub() menu.Cmd_Est.PerformClick(), answers,
            Sub(f)
                Dim est = DirectCast(f, Frm_Est)
                est.Cbo_Type.SelectedIndex = 0
                est.Txt_No_Pref.Text = "46"
                est.Txt_No_Mark.Text = "1"
                est.Txt_No.Text = number
                est.Txt_Name.Text = "テスト医院"
                est.Cbo_Insurance.SelectedIndex = 0
                If more IsNot Nothing Then more(est)
                est.Cmd_Reg.PerformClick()
            End Sub)
        ' Closing the menu drops the session, as StartTests shows, so the test reconnects before
        ' it reads the database.
        menu.Close()
        lofncConnectDB()
        Return messages
    End Function

    <Fact>
    Public Sub InstitutionNumberIsCheckedOnRegistration()
        FreshDatabase()
        ' A new number first raises a "number changed" confirmation; answering Yes leads to the
        ' completion message.
        Dim messages = Register("1234560", {"Yes"})
        Assert.Equal(2, messages.Count)
        Assert.Contains("機関番号が変更された", messages(0))
        Assert.Contains("登録が完了しました", messages(1))
        Assert.Equal("1234560", Scalar("SELECT no FROM T_設定"))

        ' A rejected number raises only the error message and leaves the stored number unchanged.
        messages = Register("1234567", {"No"})
        Assert.Contains("機関番号が間違っています", messages.Single())
        Assert.Equal("1234560", Scalar("SELECT no FROM T_設定"))
    End Sub

    <Fact>
    Public Sub TreatmentCodeTypedOrPickedFromTheListIsStored()
        FreshDatabase()
        ' The stored treatment code is preset so that the form opens showing code 2 and its name.
        gbSess.Execute("UPDATE T_設定 SET treatment = 2")
        Dim seen As New List(Of Object)
        Dim messages = Register("1234560", {"Yes"},
            Sub(est)
                seen.Add(est.Txt_Treatment.Text & " " & est.Lbl_TreatmentName.Text)
                ' The institution number field must not be highlighted when the form has just
                ' opened.
                seen.Add(est.Txt_No.BackColor)
                ' Moving focus away from the code box is what makes the name label be looked up
                ' for the typed code.
                est.Txt_Treatment.Focus()
                est.Txt_Treatment.Text = "3"
                est.Txt_Name.Focus()
                seen.Add(est.Txt_Treatment.Text & " " & est.Lbl_TreatmentName.Text)
                ' With the text box cleared, the list selection is what supplies the code;
                ' DoEvents lets its selection events run before register is clicked.
                est.Txt_Treatment.Text = ""
                est.Lst_Treatment.SelectedIndex = 1
                Application.DoEvents()
            End Sub)
        Assert.Equal({"2 小児科", Drawing.SystemColors.Window, "3 外科"}, seen)
        Assert.Contains("登録が完了しました", messages.Last())
        ' List index 1 is expected to store code 2.
        Assert.Equal(2, CInt(Scalar("SELECT treatment FROM T_設定")))
    End Sub
End Class
