' Stand-in for ClearCase (not the real product): where its data lies. The folder named by the
' environment variable CLEARCASE_STUB_DATA holds vobs\<name>\<LABEL> (a VOB folder per VOB, a file
' per label type listing element@@version lines) and views\<tag> (a file per view, its storage).
' The MVFS drive is the folder "<drive>:" under the current folder, as the program's own
' "M:\view\vob" paths resolve there under MONO_IOMAP=all.
Imports System.IO
Imports Microsoft.Win32

Public Module StubData
    Public Function DataFolder(ByVal part As String) As String
        Return Path.GetFullPath(Path.Combine(Environment.GetEnvironmentVariable("CLEARCASE_STUB_DATA"), part))
    End Function

    ''' <summary>The sub-folders, or else the files, of a data folder, sorted.</summary>
    Friend Function Entries(ByVal folder As String, ByVal folders As Boolean) As String()
        Dim found() As String = IIf(folders, Directory.GetDirectories(folder), Directory.GetFiles(folder))
        Array.Sort(found)
        Return found
    End Function

    Public Function MvfsFolder(ByVal ParamArray parts() As String) As String
        Dim key As RegistryKey = Registry.LocalMachine.OpenSubKey("SYSTEM\ControlSet001\Services\Mvfs\Parameters")
        Dim drive As String = "M"
        If key IsNot Nothing Then drive = CStr(key.GetValue("drive", "M")) : key.Close()
        Dim folder As String = Path.GetFullPath(drive & ":")
        For Each part As String In parts
            folder = Path.Combine(folder, part.TrimStart("\"c))
        Next
        Return folder
    End Function

    Public Function Fail(ByVal what As String) As Exception
        Return New Exception("cleartool: Error: " & what)
    End Function
End Module
