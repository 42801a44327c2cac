Partial Class frmBusy
#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
	Friend WithEvents lblMain As System.Windows.Forms.Label
	Friend WithEvents BusyTimer As System.Windows.Forms.Timer
	Friend WithEvents butCancel As System.Windows.Forms.Button
	Friend WithEvents pictMain As System.Windows.Forms.PictureBox
	'NOTE: The following procedure is required by the Windows Form Designer
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.pictMain = New System.Windows.Forms.PictureBox()
		Me.lblMain = New System.Windows.Forms.Label()
		Me.ProgressBar = New System.Windows.Forms.ProgressBar()
		Me.butCancel = New System.Windows.Forms.Button()
		Me.BusyTimer = New System.Windows.Forms.Timer(Me.components)
		Me.SuspendLayout()
		'
		'pictMain (placeholder)
		'
		Me.pictMain.Location = New System.Drawing.Point(8, 8)
		Me.pictMain.Size = New System.Drawing.Size(32, 32)
		'
		'lblMain
		'
		Me.lblMain.Location = New System.Drawing.Point(48, 8)
		Me.lblMain.Size = New System.Drawing.Size(280, 48)
		'
		'ProgressBar
		'
		Me.ProgressBar.Location = New System.Drawing.Point(8, 64)
		Me.ProgressBar.Size = New System.Drawing.Size(320, 16)
		'
		'butCancel
		'
		Me.butCancel.Location = New System.Drawing.Point(128, 88)
		Me.butCancel.Size = New System.Drawing.Size(80, 24)
		Me.butCancel.Text = "Cancel"
		'
		'BusyTimer
		'
		Me.BusyTimer.Interval = 100
		'
		'frmBusy
		'
		Me.ClientSize = New System.Drawing.Size(336, 120)
		Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.pictMain, Me.lblMain, Me.ProgressBar, Me.butCancel})
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Busy"
		Me.ResumeLayout(False)
	End Sub
#End Region
End Class
