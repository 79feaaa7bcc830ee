Option Strict Off
Option Explicit On

''' <summary>
''' Preview of a run report (一覧表). It is closed by its close box.
''' </summary>
Friend Class frm_Preview
    Inherits System.Windows.Forms.Form

    Public Property ARDocument As GrapeCity.ActiveReports.Document.SectionDocument
        Get
            Return Viewer1.Document
        End Get
        Set(ByVal value As GrapeCity.ActiveReports.Document.SectionDocument)
            Viewer1.Document = value
        End Set
    End Property
End Class
