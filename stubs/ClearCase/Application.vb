' Stand-in for ClearCase's automation Application object (not the real product): the VOBs and
' views found in the stand-in's data folder (see StubData).
Imports System.IO

Public Class Application
    Public Function VOBs() As CCVOBs
        Dim list As New CCVOBs
        For Each folder As String In Entries(DataFolder("vobs"), True)
            list.Add(New CCVOB(folder))
        Next
        Return list
    End Function

    Public Function Views() As CCViews
        Dim list As New CCViews
        For Each folder As String In Entries(DataFolder("views"), False)
            list.Add(New CCView(folder))
        Next
        Return list
    End Function

    Public Function VOB(ByVal tag As String) As CCVOB
        For Each found As CCVOB In VOBs()
            If found.TagName = tag Then Return found
        Next
        Throw Fail("Unable to locate versioned object base with tag """ & tag & """.")
    End Function

    Public Function View(ByVal tag As String) As CCView
        For Each found As CCView In Views()
            If found.TagName = tag Then Return found
        Next
        Throw Fail("No matching entries found for view tag """ & tag & """.")
    End Function
End Class
