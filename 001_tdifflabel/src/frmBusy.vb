Public Class frmBusy
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' A Thread can be started only once, so one thread is kept per form and later TStart calls
	''' resume it instead of starting it again. It is a background thread, so it never keeps the
	''' process alive.
	''' </summary>
	Dim WorkerThread1 As New System.Threading.Thread(AddressOf WorkerThread1Sub) With {.IsBackground = True}
	' Set while the worker may run the bar; Quit and TQuit reset it, which pauses the worker.
	Dim WorkerRun As New System.Threading.ManualResetEvent(False)
    Public Sub Start(ByVal msg As String)
        Show()
		ProgressBar.Increment(1)
		ProgressBar.Value = 1
		lblMain.Text = msg
		BusyTimer.Start()
    End Sub
	
    Private Sub BusyTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles BusyTimer.Tick
		' Wraps to 1, not 0; with Maximum 100 the value runs 1 to 100, then back to 1.
		If ProgressBar.Value >= ProgressBar.Maximum Then
            ProgressBar.Value = 1
        Else
            ProgressBar.Value = ProgressBar.Value + 1
        End If
    End Sub

    Private Sub WorkerThread1Sub()
        ' The controls belong to the UI thread, so each change is invoked on it.
        Invoke(New MethodInvoker(Sub() lblMain.Text = lblMain.Text & vbCrLf & "busy..."))
        ' The loop waits while Quit or TQuit has hidden the form, and leaves a disposed form alone.
        Do While WorkerRun.WaitOne() And Not IsDisposed
            Invoke(New MethodInvoker(Sub()
                                         If ProgressBar.Value >= ProgressBar.Maximum Then
                                             ProgressBar.Value = 1
                                         Else
                                             ProgressBar.Value = ProgressBar.Value + 1
                                         End If
                                     End Sub))
            Threading.Thread.Sleep(10)
        Loop
    End Sub
	
    Public Sub SetMsg(ByVal msg As String)
        lblMain.Text = msg
    End Sub
	
    Public Sub TStart(ByVal msg As String)
		lblMain.Text = msg
        Visible = True
		ProgressBar.Increment(1)
		ProgressBar.Value = 1
        WorkerRun.Set()
        Select Case WorkerThread1.ThreadState And Not Threading.ThreadState.Background
            Case Threading.ThreadState.Unstarted : WorkerThread1.Start()
            Case Threading.ThreadState.Running
            Case Threading.ThreadState.Suspended : WorkerThread1.Resume()
            Case Threading.ThreadState.WaitSleepJoin
            Case Else : WorkerThread1.Resume()
        End Select
	End Sub
	
    Public Sub Quit()
        ProgressBar.Increment(0)
        ProgressBar.Value = 0
        Visible = False
        BusyTimer.Stop()
        WorkerRun.Reset()
    End Sub
	
    Public Sub TQuit()
        ProgressBar.Increment(0)
        ProgressBar.Value = 0
        Visible = False
        WorkerRun.Reset()
    End Sub

    Private Sub butCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butCancel.Click
        lblMain.Text = "Cancelling...please wait"
        ' Cancel only changes the text, hides the form and stops the timer and the worker.
        Quit()
    End Sub

    Private Sub frmBusy_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
    End Sub

End Class
