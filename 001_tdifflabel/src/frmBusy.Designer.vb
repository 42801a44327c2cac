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
#End Region
End Class
