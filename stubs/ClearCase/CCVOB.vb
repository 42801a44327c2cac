' Stand-in for ClearCase (not the real product): a VOB, its label types, and the lists the
' program walks with For Each.
Imports System.IO

Public Class CCVOB
    Public ReadOnly TagName As String
    Friend ReadOnly Storage As String

    Friend Sub New(ByVal storage As String)
        Me.Storage = storage
        TagName = "\" & Path.GetFileName(storage)
    End Sub

    ''' <summary>Every label type of the VOB; the program passes False, False.</summary>
    Public Function LabelTypes(ByVal option1 As Boolean, ByVal option2 As Boolean) As CCLabelTypes
        Dim labels As New CCLabelTypes
        For Each file As String In Entries(Storage, False)
            labels.Add(New CCLabelType(file))
        Next
        Return labels
    End Function
End Class

Public Class CCLabelType
    Public ReadOnly Name As String
    Friend ReadOnly Storage As String
    ''' <summary>The version of each element that carries the label.</summary>
    Public ReadOnly Versions As New SortedDictionary(Of String, String)

    Friend Sub New(ByVal storage As String)
        Me.Storage = storage
        Name = Path.GetFileName(storage)
        For Each line As String In File.ReadAllLines(storage)
            Dim at As Integer = line.IndexOf("@@")
            If at > 0 Then Versions(line.Substring(0, at)) = line.Substring(at + 2)
        Next
    End Sub
End Class

Public Class CCVOBs
    Inherits List(Of CCVOB)
End Class

Public Class CCLabelTypes
    Inherits List(Of CCLabelType)
End Class
