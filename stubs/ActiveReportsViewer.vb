' Stand-in for the DataDynamics.ActiveReports report viewer, a renderer that is not rebuilt here:
' a plain control with only the members that the print screen's designer sets. The print
' screen keeps it hidden, as its designer has it.
Namespace DataDynamics.ActiveReports.Viewer

    Public Enum ViewType
        Normal
    End Enum

    Public Class ReportViewerSettings
        Public Property CurrentPage As Integer
        Public Property MultiplePageCols As Integer
        Public Property MultiplePageRows As Integer
        Public Property ViewType As ViewType
    End Class

    Public Class TableOfContentsSettings
        Public Property Text As String
        Public Property Width As Integer
    End Class

    Public Class ToolbarSettings
        Public Property Font As Font
    End Class

    Public Class Viewer
        Inherits Control

        Public Property Document As DataDynamics.ActiveReports.Document.Document
        Public ReadOnly Property ReportViewer As New ReportViewerSettings
        Public ReadOnly Property TableOfContents As New TableOfContentsSettings
        Public ReadOnly Property Toolbar As New ToolbarSettings
        Public Property TabTitleLength As Integer
    End Class

End Namespace

Namespace DataDynamics.ActiveReports.Document

    Public Class Document
        Public ReadOnly Property Name As String

        Public Sub New(ByVal name As String)
            Me.Name = name
        End Sub
    End Class

End Namespace
