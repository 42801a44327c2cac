' Stand-in for the cc_diff_label.exe tool (not the real one): cc_diff_label LABEL1 LABEL2 [-s]
' writes LABEL1_LABEL2_diff.csv (and with -s LABEL1_LABEL2_diff.html) into the current folder, a
' VOB folder on the MVFS drive, listing each element whose version differs between the labels. The
' labels are read through the ClearCase stand-in.
Imports System.IO

Module DiffLabel
    Function Main(ByVal args() As String) As Integer
        Try
            Dim vob As New ClearCase.Application
            Dim found As New Dictionary(Of String, ClearCase.CCLabelType)
            For Each label As ClearCase.CCLabelType In vob.VOB("\" & Path.GetFileName(CurDir())).LabelTypes(False, False)
                found(label.Name) = label
            Next
            For Each name As String In New String() {args(0), args(1)}
                If Not found.ContainsKey(name) Then Throw New Exception("Label type not found: " & name)
            Next
            Dim one As SortedDictionary(Of String, String) = found(args(0)).Versions
            Dim two As SortedDictionary(Of String, String) = found(args(1)).Versions
            Dim elements As New SortedSet(Of String)(one.Keys)
            elements.UnionWith(two.Keys)
            Dim csv As String = "element," & args(0) & "," & args(1) & vbCrLf
            Dim html As String = "<html><body><table border=""1""><tr><th>element</th><th>" & args(0) & "</th><th>" & args(1) & "</th></tr>" & vbCrLf
            For Each element As String In elements
                Dim v1 As String = "" : Dim v2 As String = ""
                one.TryGetValue(element, v1) : two.TryGetValue(element, v2)
                If v1 = v2 Then Continue For
                csv &= element & "," & v1 & "," & v2 & vbCrLf
                html &= "<tr><td>" & element & "</td><td>" & v1 & "</td><td>" & v2 & "</td></tr>" & vbCrLf
            Next
            Dim report As String = args(0) & "_" & args(1) & "_diff"
            File.WriteAllText(report & ".csv", csv)
            If Array.IndexOf(args, "-s") >= 0 Then File.WriteAllText(report & ".html", html & "</table></body></html>")
            Return 0
        Catch e As Exception
            Console.Error.WriteLine("cc_diff_label: " & e.Message)
            Return 1
        End Try
    End Function
End Module
