' Stand-in for the VB6 compatibility library (Microsoft.VisualBasic.Compatibility.VB6), which cannot
' be had here. Only the members the upgraded forms call: Format with the VB6 rules, the list item
' helpers, and the TextBox and Label control arrays.
Imports System.ComponentModel
Imports System.Globalization
Imports System.Text.RegularExpressions

Namespace Microsoft.VisualBasic.Compatibility.VB6

    Public Module Support

        ''' <summary>
        ''' VB6's Format: a numeric String is formatted as its number ("@" and "!" patterns align
        ''' text, y/m/d/h/n/s patterns format a Date or date text, 0 # , . patterns a number).
        ''' </summary>
        Public Function Format(ByVal expression As Object, Optional ByVal style As String = "") As String
            If expression Is Nothing OrElse TypeOf expression Is DBNull Then Return ""
            Dim text As String = CStr(expression)
            If text = "" OrElse style = "" Then Return text
            If Regex.IsMatch(style, "^[@!]+$") Then
                Dim places = style.Replace("!", "").Length
                Return If(style.Contains("!"), text.PadRight(places), text.PadLeft(places))
            End If
            If Regex.IsMatch(style, "[yYdDhHnNsS]") Then
                If Not Information.IsDate(expression) Then Return text
                Return FormatDate(CDate(expression), style)
            End If
            Dim number As Decimal
            If TypeOf expression Is String Then
                If Not Decimal.TryParse(text.Replace(",", ""), NumberStyles.Float, CultureInfo.CurrentCulture, number) Then Return text
            ElseIf Information.IsNumeric(expression) Then
                number = CDec(expression)
            Else
                Return text
            End If
            Return number.ToString(style, CultureInfo.CurrentCulture)
        End Function

        ' yyyy yy mm m dd d hh nn ss, in either case; mm is the month, nn the minute.
        Private Function FormatDate(ByVal value As Date, ByVal style As String) As String
            ' Each token always maps to the same field, so mm is the month even right after hh, a
            ' lone h, n, s or y stays literal, and ddd becomes dd then d (two runs of day digits);
            ' VB6 instead shows minutes for m or mm after h or hh, the hour for h, day of year for
            ' y and a day name for ddd.
            Return Regex.Replace(style, "yyyy|yy|mm|m|dd|d|hh|nn|ss", Function(m)
                                                                       Select Case m.Value.ToLowerInvariant()
                                                                           Case "yyyy" : Return value.Year.ToString("0000")
                                                                           Case "yy" : Return (value.Year Mod 100).ToString("00")
                                                                           Case "mm" : Return value.Month.ToString("00")
                                                                           Case "m" : Return value.Month.ToString()
                                                                           Case "dd" : Return value.Day.ToString("00")
                                                                           Case "d" : Return value.Day.ToString()
                                                                           Case "hh" : Return value.Hour.ToString("00")
                                                                           Case "nn" : Return value.Minute.ToString("00")
                                                                           Case Else : Return value.Second.ToString("00")
                                                                       End Select
                                                                   End Function, RegexOptions.IgnoreCase)
        End Function

        Public Function GetItemString(ByVal list As ListBox, ByVal index As Integer) As String
            Return CStr(list.GetItemText(list.Items(index)))
        End Function

        Public Function GetItemString(ByVal list As ComboBox, ByVal index As Integer) As String
            Return CStr(list.GetItemText(list.Items(index)))
        End Function

        Public Sub SetItemData(ByVal list As ListBox, ByVal index As Integer, ByVal value As Integer)
            list.Items(index) = New ListItem(list.GetItemText(list.Items(index)), value)
        End Sub

        Public Sub SetItemData(ByVal list As ComboBox, ByVal index As Integer, ByVal value As Integer)
            list.Items(index) = New ListItem(list.GetItemText(list.Items(index)), value)
        End Sub

        Public Function GetItemData(ByVal list As ListBox, ByVal index As Integer) As Integer
            Return ItemData(list.Items(index))
        End Function

        Public Function GetItemData(ByVal list As ComboBox, ByVal index As Integer) As Integer
            Return ItemData(list.Items(index))
        End Function

        Private Function ItemData(ByVal item As Object) As Integer
            If TypeOf item Is ListItem Then Return DirectCast(item, ListItem).Data
            Return 0
        End Function

        ''' <summary>A list item with the integer kept beside its text.</summary>
        Private Class ListItem
            Private ReadOnly _text As String
            Public ReadOnly Data As Integer

            Public Sub New(ByVal text As String, ByVal data As Integer)
                _text = text
                Me.Data = data
            End Sub

            Public Overrides Function ToString() As String
                Return _text
            End Function
        End Class
    End Module

    ''' <summary>A VB6 control array: members by index, and their DoubleClick raised with the member as sender.</summary>
    Public Class ControlArray(Of T As Control)
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly _members As New Dictionary(Of Short, T)

        Public Event DoubleClick As EventHandler

        Public Sub New(ByVal container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Short) As T
            Get
                Return _members(index)
            End Get
        End Property

        Public Sub SetIndex(ByVal member As T, ByVal index As Short)
            _members(index) = member
            AddHandler member.DoubleClick, AddressOf OnMemberDoubleClick
        End Sub

        Public Function GetIndex(ByVal member As T) As Short
            For Each pair In _members
                If pair.Value Is member Then Return pair.Key
            Next
            Return -1
        End Function

        Private Sub OnMemberDoubleClick(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent DoubleClick(sender, e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class TextBoxArray
        Inherits ControlArray(Of TextBox)

        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub
    End Class

    Public Class LabelArray
        Inherits ControlArray(Of Label)

        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub
    End Class

End Namespace
