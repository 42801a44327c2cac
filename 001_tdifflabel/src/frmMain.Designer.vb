Partial Class frmMain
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

    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents linkView As System.Windows.Forms.LinkLabel
    Friend WithEvents listTempViews As System.Windows.Forms.ListBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtSelectedView As System.Windows.Forms.TextBox
    Friend WithEvents linkVob As System.Windows.Forms.LinkLabel
    Friend WithEvents butListAllViews As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents linkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents linkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents imageListMain As System.Windows.Forms.ImageList
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents butPerformDiff As System.Windows.Forms.Button
    Friend WithEvents listVob As System.Windows.Forms.ListBox
    Friend WithEvents lblViews As System.Windows.Forms.Label
    Friend WithEvents lblVobs As System.Windows.Forms.Label
    Friend WithEvents tbDiffLabels As System.Windows.Forms.TabPage
    Friend WithEvents tbVobView As System.Windows.Forms.TabPage
    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents comboMvfsDrive As System.Windows.Forms.ComboBox
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents txtMsg As System.Windows.Forms.TextBox
    Friend WithEvents menuMain As System.Windows.Forms.MainMenu
    Friend WithEvents progressBarMain As System.Windows.Forms.ProgressBar
    Friend WithEvents TimerMain As System.Windows.Forms.Timer
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents listLabels1 As System.Windows.Forms.ListBox
    Friend WithEvents listLabels2 As System.Windows.Forms.ListBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents butListLabels2 As System.Windows.Forms.Button
    Friend WithEvents lblTwo As System.Windows.Forms.Label
    Friend WithEvents lblMain As System.Windows.Forms.Label
    Friend WithEvents txtLabelOne As System.Windows.Forms.TextBox
    Friend WithEvents cbMyViewsOnly As System.Windows.Forms.CheckBox
    Friend WithEvents butListLabels1 As System.Windows.Forms.Button
    Friend WithEvents txtLabelTwo As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents lblOne As System.Windows.Forms.Label
    Friend WithEvents lblMvfsDrive As System.Windows.Forms.Label
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents comboAction As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
