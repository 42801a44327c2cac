' Stand-in for ClearCase (not the real product): a view, active while its folder is on the MVFS
' drive.
Imports System.IO

Public Class CCView
    Public ReadOnly TagName As String
    Friend ReadOnly Storage As String

    Friend Sub New(ByVal storage As String)
        Me.Storage = storage
        TagName = Path.GetFileName(storage)
    End Sub

    Public ReadOnly Property IsActive() As Boolean
        Get
            Return Directory.Exists(MvfsFolder(TagName))
        End Get
    End Property
End Class

Public Class CCViews
    Inherits List(Of CCView)
End Class
