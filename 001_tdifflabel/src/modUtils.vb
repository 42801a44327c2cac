' Shared helpers that read a value under HKEY_LOCAL_MACHINE, launch URLs, shell commands and
' documents, split a string at a token, fill or prune list controls, and find the program's folder
' and user name. The helpers do not share state, apart from SW_MAXIMIZE, which MyExecOpen and
' MyExec pass to ShellExecute. Option Strict Off lets late-bound calls such as obj.Items and
' theList.SelectedItems compile on Object parameters.
Option Strict Off
Option Explicit On

Imports Microsoft.Win32
Imports System.Diagnostics

Module modUtils
    Public Declare Function GetProcessVersion Lib "kernel32" (ByVal ProcessID As Integer) As Integer
    Public Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hwnd As IntPtr, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As IntPtr
    Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Integer)

    Public Const SW_MAXIMIZE As Integer = 3
    Public Const CC_MVFS_DRIVE_KEY As String = "SYSTEM\\ControlSet001\\Services\\Mvfs\\Parameters"
    Public Const CC_MVFS_DRIVE_KEY_VALUE As String = "drive"

    ''' <summary>
    ''' Opens rKey read-only and returns the value named rSubKey as a string, or defaultValue when
    ''' that value is absent. When rKey itself cannot be opened, tempString is never assigned and
    ''' Nothing is returned instead of defaultValue.
    ''' </summary>
    Public Function GetRegistryValue(ByVal rKey As String, ByVal rSubKey As String, ByVal defaultValue As String) As String
        Dim rootKey As RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(rKey, False)
        Dim tempString As String
        If (Not (rootKey) Is Nothing) Then
            tempString = CStr(rootKey.GetValue(rSubKey, defaultValue))
            rootKey.Close()
        End If
        Return tempString
    End Function

    Public Sub LaunchWebBrowser(ByVal url As String)
        ' Mono's shell execute never reaches xdg-open for a URL, so on Unix the URL goes to it directly.
        If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("xdg-open", """" & url & """") Else Process.Start(url)
    End Sub


    ''' <summary>
    ''' When wait is True, Shell blocks until the started program ends.
    ''' </summary>
    Public Sub RunIt(ByVal cmd As String, ByVal mode As AppWinStyle, ByVal wait As Boolean)
        ChDir(CurDir())
        Shell(cmd, mode, wait)
    End Sub

    ''' <summary>
    ''' Splits str at the first case-sensitive match of token. str keeps the part before the match,
    ''' and the part after it is returned. Example: for "name=value" and "=", pos is 5, so str
    ''' becomes "name" and "value" is returned. Without a match, str is unchanged and Nothing is
    ''' returned.
    ''' </summary>
    Public Function KeyValue(ByRef str As String, ByVal token As String) As String
        On Error Resume Next
        Dim temp As String = str
        Dim length As Integer = Len(token)
        Dim pos As Integer = InStr(temp, token, CompareMethod.Binary)
        If (pos) Then
            str = Left(temp, pos - 1)
            KeyValue = Mid(temp, pos + length)
        End If
    End Function

    ''' <summary>
    ''' Only a ListBox is filled. Entries that are empty or already present are skipped, so "a,,b,a"
    ''' adds "a" and "b" once each. A ComboBox or any other control is left unchanged.
    ''' </summary>
    Public Sub ListPopulateFromCSVString(ByRef obj As Object, ByVal strList As String)
        Try
            If (TypeOf obj Is System.Windows.Forms.ListBox) Then
                Dim arrayOfStrings() As String = strList.Split(",")
                For i As Integer = 0 To arrayOfStrings.GetUpperBound(0)
                    Dim val As String = arrayOfStrings(i)
                    If (val <> "" And obj.Items.Contains(val) = False) Then
                        obj.Items.Add(val)
                    End If
                Next
                Return
            ElseIf (TypeOf obj Is System.Windows.Forms.ComboBox) Then
            End If
        Catch
            MessageBox.Show("ERROR::" + Err.GetException().ToString() + vbCrLf + "ListPopulateFromCSVString::", "ATU Lite::ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' GetDirectoryName on the file: URI held in CodeBase gives a path that begins with "file:\",
    ''' and the Replace strips that prefix.
    ''' </summary>
    Public Function GetAppPath() As String
        On Error Resume Next
        Dim path As String = IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.GetName.CodeBase)
        path = path.Replace("file:\", "")
        Return (path)
    End Function

    ''' <summary>
    ''' Dir returns the assembly's file name, which is cut from the end of Location to leave its
    ''' folder. For example, "C:\dir\app.exe" minus "app.exe" gives "C:\dir\".
    ''' </summary>
    Public Function AppPath() As String
        On Error Resume Next
        Dim path As String = System.Reflection.Assembly.GetExecutingAssembly.Location
        Dim executableName As String = Dir(path)
        path = System.IO.Path.GetFullPath(Left(path, Len(path) - Len(executableName)))
        Return (path)
    End Function

    ''' <summary>
    ''' Starts appStr directly rather than through the shell, with standard output redirected, and
    ''' waits at most 2000 ms. Because of On Error Resume Next, a failure to start or to read is
    ''' ignored rather than raised.
    ''' </summary>
    Public Sub RunAppOrBatch(ByVal appStr As String)
        On Error Resume Next
        Dim myProcess As System.Diagnostics.Process
        ' Use ProcessStartInfo class.
        Dim myProcessStartInfo As New ProcessStartInfo(appStr)
        myProcessStartInfo.RedirectStandardOutput = True
        myProcessStartInfo.WindowStyle = ProcessWindowStyle.Hidden
        myProcessStartInfo.UseShellExecute = False

        myProcess = Process.Start(myProcessStartInfo)
        Dim myStreamReader As System.IO.StreamReader = myProcess.StandardOutput
        ' The output is read while the process runs, so a full pipe never blocks it.
        Dim output As Threading.Tasks.Task(Of String) = myStreamReader.ReadToEndAsync()

        ' wait 2 seconds to exit.
        myProcess.WaitForExit(2000)

        ' Output is kept only if the process ended within the 2000 ms wait.
        If (myProcess.HasExited) Then
            Dim version As String = output.Result
            myStreamReader.Dispose()
        End If
        myProcess.Dispose()
    End Sub

    ''' <summary>
    ''' Opens param with its associated program through ShellExecute, with a maximized window.
    ''' </summary>
    Public Sub MyExecOpen(ByVal param As String)
        Dim hwnd As IntPtr = IntPtr.Zero
        Dim lpOperation As String = "open"
        Dim lpParameters As String = Nothing
        Dim lpDirectory As String = Nothing
        ShellExecute(hwnd, lpOperation, param, lpParameters, lpDirectory, SW_MAXIMIZE)
    End Sub

    ''' <summary>
    ''' Same as MyExecOpen, except that the caller supplies the verb passed to ShellExecute.
    ''' </summary>
    Public Sub MyExec(ByVal command As String, ByVal param As String)
        Dim hwnd As IntPtr = IntPtr.Zero
        Dim lpParameters As String = Nothing
        Dim lpDirectory As String = Nothing
        ShellExecute(hwnd, command, param, lpParameters, lpDirectory, SW_MAXIMIZE)
    End Sub


    ''' <summary>
    ''' The selected items are first copied to a separate list, because removing them while
    ''' enumerating SelectedItems would change that collection during the loop. On Error Resume Next
    ''' skips any member call that the given control does not support.
    ''' </summary>
    Public Sub ListBoxRemoveMultipleSelectedItems(ByRef theList As Object)
        On Error Resume Next
        Dim val As Object
        Dim removeList
        If (TypeOf theList Is ListBox) Then
            removeList = New ListBox()
        ElseIf (TypeOf theList Is ComboBox) Then
            removeList = New ComboBox()
        ElseIf (TypeOf theList Is ListView) Then
            ' A ListViewItem can be in one ListView only, so a ListBox holds the copies.
            removeList = New ListBox()
        Else
            removeList = New ListBox()
        End If
        For Each val In theList.SelectedItems
            removeList.Items.Add(val)
        Next
        For Each val In removeList.Items
            theList.Items.Remove(val)
        Next
        removeList = Nothing
    End Sub

    Public Function GetUserName() As String
        Dim username As String = System.Environment.UserName
        Return (username)
    End Function

End Module
