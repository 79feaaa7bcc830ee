' Plain stand-in for Notepad (not to be had here): a read-only window showing the text file given
' on its command line, so the FD check's error list can be read.
Module Notepad
    <STAThread()>
    Sub Main(args As String())
        Dim path As String = String.Join(" ", args).Trim(""""c).Replace("\"c, "/"c)
        Dim box As New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both,
            .WordWrap = False, .Dock = DockStyle.Fill, .Font = New Drawing.Font(Drawing.FontFamily.GenericMonospace, 10), .Text = IO.File.ReadAllText(path)}
        Dim form As New Form With {.Text = IO.Path.GetFileName(path) & " - NOTEPAD", .Width = 900, .Height = 500}
        form.Controls.Add(box)
        Application.Run(form)
    End Sub
End Module
