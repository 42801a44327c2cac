' Stand-in for cleartool (not the real product): runs the commands the program sends, computed
' from the stand-in's data (see StubData); anything else fails as cleartool does.
Imports System.IO

Public Class ClearTool
    Private Shared ReadOnly Mounted As New List(Of String)
    Private ReadOnly App As New Application

    Public Function CmdExec(ByVal command As String) As String
        Dim words() As String = command.Split(" "c)
        Dim target As String = words(words.Length - 1)
        ' Commands are matched only by their first word and word count, and only mount, startview,
        ' lsview and desc -l vob:/lbtype: are answered; real cleartool runs many more commands and
        ' forms, which this stub rejects as unrecognized.
        Select Case words(0) & " " & words.Length
            Case "mount 2"
                Dim vob As String = App.VOB(target).TagName
                If Not Mounted.Contains(vob) Then Mounted.Add(vob)
                For Each view As CCView In App.Views
                    If view.IsActive Then Directory.CreateDirectory(MvfsFolder(view.TagName, vob))
                Next
                Return "Mounting MVFS filesystem " & vob & "."
            Case "startview 2"
                Dim view As CCView = App.View(target)
                Directory.CreateDirectory(MvfsFolder(view.TagName))
                For Each vob As String In Mounted
                    Directory.CreateDirectory(MvfsFolder(view.TagName, vob))
                Next
                Return ""
            Case "lsview 5"
                Dim view As CCView = App.View(target)
                Return "Tag: " & view.TagName & vbCrLf & "  Global path: " & view.Storage & vbCrLf & _
                    "  Active: " & IIf(view.IsActive, "YES", "NO")
        End Select
        If command.StartsWith("desc -l vob:") Then
            Dim vob As CCVOB = App.VOB(target.Substring(4))
            Dim names As New List(Of String)
            For Each label As CCLabelType In vob.LabelTypes(False, False)
                names.Add(label.Name)
            Next
            Return "versioned object base """ & vob.TagName & """" & vbCrLf & "  VOB storage global pathname """ & _
                vob.Storage & """" & vbCrLf & "  mounted: " & IIf(Mounted.Contains(vob.TagName), "yes", "no") & _
                vbCrLf & "  label types: " & String.Join(", ", names.ToArray())
        ElseIf command.StartsWith("desc -l lbtype:") And target.Contains("@") Then
            Dim name As String = target.Substring(7, target.IndexOf("@") - 7)
            For Each label As CCLabelType In App.VOB(target.Substring(target.IndexOf("@") + 1)).LabelTypes(False, False)
                If label.Name <> name Then Continue For
                Dim text As String = "label type """ & name & """" & vbCrLf & "  storage: " & label.Storage & _
                    vbCrLf & "  versions: " & label.Versions.Count
                For Each version As KeyValuePair(Of String, String) In label.Versions
                    text &= vbCrLf & "    " & version.Key & "@@" & version.Value
                Next
                Return text
            Next
            Throw Fail("Label type not found: """ & name & """.")
        End If
        Throw Fail("Unrecognized command: """ & command & """")
    End Function
End Class
