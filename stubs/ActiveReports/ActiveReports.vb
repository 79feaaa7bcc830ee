' Plain stand-in for the report engine GrapeCity.ActiveReports (a renderer, not rebuilt): a report
' run makes a document of pages of text lines, and a viewer control shows its pages.
Imports System.Drawing

Namespace GrapeCity.ActiveReports

    ''' <summary>A report: Run calls the report's own layout, which adds lines to its Document.</summary>
    Public MustInherit Class SectionReport
        Private _document As New Document.SectionDocument

        Public ReadOnly Property Document As Document.SectionDocument
            Get
                Return _document
            End Get
        End Property

        Public Sub Run(ByVal syncDocument As Boolean)
            _document = New Document.SectionDocument
            LayoutReport(_document)
        End Sub

        Protected MustOverride Sub LayoutReport(ByVal document As Document.SectionDocument)
    End Class

    Namespace Document

        Public Class SectionDocument
            Public ReadOnly Property Pages As New List(Of List(Of String))

            ''' <summary>Adds a line to the last page, starting a new page every linesPerPage lines.</summary>
            Public Sub AddLine(ByVal line As String, ByVal linesPerPage As Integer)
                If Pages.Count = 0 OrElse Pages(Pages.Count - 1).Count >= linesPerPage Then Pages.Add(New List(Of String))
                Pages(Pages.Count - 1).Add(line)
            End Sub
        End Class

    End Namespace

    Namespace Viewer

        ''' <summary>Shows the pages of a document one under another, in a fixed-width font.</summary>
        Public Class Viewer
            Inherits UserControl

            Private ReadOnly _text As New TextBox With {.Multiline = True, .ReadOnly = True, .WordWrap = False,
                .ScrollBars = ScrollBars.Both, .Dock = DockStyle.Fill, .Font = New Font(FontFamily.GenericMonospace, 10)}

            Public Sub New()
                Controls.Add(_text)
            End Sub

            Public Property Document As Document.SectionDocument
                Get
                    Return _document
                End Get
                Set(ByVal value As Document.SectionDocument)
                    _document = value
                    Dim lines As New List(Of String)
                    For i = 0 To value.Pages.Count - 1
                        lines.AddRange(value.Pages(i))
                        lines.Add("")
                        lines.Add(New String("-"c, 20) & " " & (i + 1) & " / " & value.Pages.Count & " " & New String("-"c, 20))
                        lines.Add("")
                    Next
                    _text.Lines = lines.ToArray()
                End Set
            End Property
            Private _document As Document.SectionDocument
        End Class

    End Namespace

End Namespace
