<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWorking
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pictMain = New System.Windows.Forms.PictureBox()
        Me.lblMain = New System.Windows.Forms.Label()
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
        'frmWorking
        '
        Me.ClientSize = New System.Drawing.Size(336, 64)
        Me.Controls.Add(Me.pictMain)
        Me.Controls.Add(Me.lblMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Working"
        Me.ResumeLayout(False)
    End Sub


    Friend WithEvents pictMain As System.Windows.Forms.PictureBox
    Friend WithEvents lblMain As System.Windows.Forms.Label
End Class
