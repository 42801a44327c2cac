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

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.menuMain = New System.Windows.Forms.MainMenu(Me.components)
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.MenuItem6 = New System.Windows.Forms.MenuItem()
        Me.MenuItem5 = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblMain = New System.Windows.Forms.Label()
        Me.tabMain = New System.Windows.Forms.TabControl()
        Me.tbVobView = New System.Windows.Forms.TabPage()
        Me.lblVobs = New System.Windows.Forms.Label()
        Me.listVob = New System.Windows.Forms.ListBox()
        Me.linkVob = New System.Windows.Forms.LinkLabel()
        Me.lblViews = New System.Windows.Forms.Label()
        Me.txtSelectedView = New System.Windows.Forms.TextBox()
        Me.butListAllViews = New System.Windows.Forms.Button()
        Me.cbMyViewsOnly = New System.Windows.Forms.CheckBox()
        Me.listTempViews = New System.Windows.Forms.ListBox()
        Me.linkView = New System.Windows.Forms.LinkLabel()
        Me.lblMvfsDrive = New System.Windows.Forms.Label()
        Me.comboMvfsDrive = New System.Windows.Forms.ComboBox()
        Me.tbDiffLabels = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblOne = New System.Windows.Forms.Label()
        Me.txtLabelOne = New System.Windows.Forms.TextBox()
        Me.butListLabels1 = New System.Windows.Forms.Button()
        Me.linkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.listLabels1 = New System.Windows.Forms.ListBox()
        Me.lblTwo = New System.Windows.Forms.Label()
        Me.txtLabelTwo = New System.Windows.Forms.TextBox()
        Me.butListLabels2 = New System.Windows.Forms.Button()
        Me.linkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.listLabels2 = New System.Windows.Forms.ListBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.comboAction = New System.Windows.Forms.ComboBox()
        Me.butPerformDiff = New System.Windows.Forms.Button()
        Me.txtMsg = New System.Windows.Forms.TextBox()
        Me.progressBarMain = New System.Windows.Forms.ProgressBar()
        Me.TimerMain = New System.Windows.Forms.Timer(Me.components)
        Me.tabMain.SuspendLayout()
        Me.tbVobView.SuspendLayout()
        Me.tbDiffLabels.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'menuMain
        '
        Me.menuMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem4})
        Me.MenuItem1.Text = "&File"
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem2})
        Me.MenuItem2.Text = "E&xit"
        Me.MenuItem4.Text = "&Help"
        Me.MenuItem4.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem6, Me.MenuItem5, Me.MenuItem3})
        Me.MenuItem6.Text = "&Help"
        Me.MenuItem5.Text = "-"
        Me.MenuItem3.Text = "&About"
        '
        'PictureBox1 (logo placeholder) and lblMain
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.lblMain.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold)
        Me.lblMain.Location = New System.Drawing.Point(64, 8)
        Me.lblMain.Size = New System.Drawing.Size(480, 48)
        Me.lblMain.Text = "tdiff_label: diff two ClearCase labels"
        Me.lblMain.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.tbVobView)
        Me.tabMain.Controls.Add(Me.tbDiffLabels)
        Me.tabMain.Location = New System.Drawing.Point(8, 64)
        Me.tabMain.Size = New System.Drawing.Size(544, 300)
        '
        'tbVobView
        '
        Me.tbVobView.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblVobs, Me.listVob, Me.linkVob, Me.lblViews, Me.txtSelectedView, Me.butListAllViews, Me.cbMyViewsOnly, Me.listTempViews, Me.linkView, Me.lblMvfsDrive, Me.comboMvfsDrive})
        Me.tbVobView.Tag = "Select a VOB, then list the views and pick the view to diff through."
        Me.tbVobView.Text = "VOB and view"
        Me.lblVobs.Location = New System.Drawing.Point(8, 8)
        Me.lblVobs.Text = "VOBs:"
        Me.listVob.Location = New System.Drawing.Point(8, 28)
        Me.listVob.Size = New System.Drawing.Size(200, 180)
        Me.linkVob.Location = New System.Drawing.Point(8, 212)
        Me.linkVob.Size = New System.Drawing.Size(200, 20)
        Me.lblViews.Location = New System.Drawing.Point(224, 8)
        Me.lblViews.Text = "View:"
        Me.txtSelectedView.Location = New System.Drawing.Point(224, 28)
        Me.txtSelectedView.Size = New System.Drawing.Size(200, 20)
        Me.txtSelectedView.Tag = "<select a view>"
        Me.txtSelectedView.Text = "<select a view>"
        Me.butListAllViews.Location = New System.Drawing.Point(432, 26)
        Me.butListAllViews.Size = New System.Drawing.Size(96, 24)
        Me.butListAllViews.Text = "list all views"
        Me.cbMyViewsOnly.Location = New System.Drawing.Point(224, 52)
        Me.cbMyViewsOnly.Size = New System.Drawing.Size(200, 20)
        Me.cbMyViewsOnly.Text = "my views only"
        Me.listTempViews.Location = New System.Drawing.Point(224, 76)
        Me.listTempViews.Size = New System.Drawing.Size(200, 130)
        Me.listTempViews.Visible = False
        Me.linkView.Location = New System.Drawing.Point(224, 212)
        Me.linkView.Size = New System.Drawing.Size(200, 20)
        Me.lblMvfsDrive.Location = New System.Drawing.Point(224, 240)
        Me.lblMvfsDrive.Text = "MVFS drive:"
        Me.comboMvfsDrive.Location = New System.Drawing.Point(330, 238)
        Me.comboMvfsDrive.Size = New System.Drawing.Size(48, 21)
        '
        'tbDiffLabels
        '
        Me.tbDiffLabels.Controls.Add(Me.Panel1)
        Me.tbDiffLabels.Controls.Add(Me.Panel2)
        Me.tbDiffLabels.Tag = "Pick the two labels, then perform the diff."
        Me.tbDiffLabels.Text = "Diff labels"
        '
        'Panel1
        '
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblOne, Me.txtLabelOne, Me.butListLabels1, Me.linkLabel1, Me.listLabels1, Me.lblTwo, Me.txtLabelTwo, Me.butListLabels2, Me.linkLabel2, Me.listLabels2})
        Me.Panel1.Enabled = False
        Me.Panel1.Location = New System.Drawing.Point(8, 8)
        Me.Panel1.Size = New System.Drawing.Size(520, 200)
        Me.lblOne.Location = New System.Drawing.Point(0, 0)
        Me.lblOne.Text = "First label:"
        Me.txtLabelOne.Location = New System.Drawing.Point(0, 18)
        Me.txtLabelOne.Size = New System.Drawing.Size(160, 20)
        Me.txtLabelOne.Tag = "<select first label>"
        Me.txtLabelOne.Text = "<select first label>"
        Me.butListLabels1.Location = New System.Drawing.Point(164, 16)
        Me.butListLabels1.Size = New System.Drawing.Size(80, 24)
        Me.butListLabels1.Text = "list labels"
        Me.linkLabel1.Location = New System.Drawing.Point(0, 42)
        Me.linkLabel1.Size = New System.Drawing.Size(240, 20)
        Me.listLabels1.Location = New System.Drawing.Point(0, 62)
        Me.listLabels1.Size = New System.Drawing.Size(240, 130)
        Me.listLabels1.Visible = False
        Me.lblTwo.Location = New System.Drawing.Point(260, 0)
        Me.lblTwo.Text = "Second label:"
        Me.txtLabelTwo.Enabled = False
        Me.txtLabelTwo.Location = New System.Drawing.Point(260, 18)
        Me.txtLabelTwo.Size = New System.Drawing.Size(160, 20)
        Me.txtLabelTwo.Tag = "<select second label>"
        Me.txtLabelTwo.Text = "<select second label>"
        Me.butListLabels2.Enabled = False
        Me.butListLabels2.Location = New System.Drawing.Point(424, 16)
        Me.butListLabels2.Size = New System.Drawing.Size(80, 24)
        Me.butListLabels2.Text = "list labels"
        Me.linkLabel2.Location = New System.Drawing.Point(260, 42)
        Me.linkLabel2.Size = New System.Drawing.Size(240, 20)
        Me.listLabels2.Location = New System.Drawing.Point(260, 62)
        Me.listLabels2.Size = New System.Drawing.Size(240, 130)
        Me.listLabels2.Visible = False
        '
        'Panel2
        '
        Me.Panel2.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label5, Me.comboAction, Me.butPerformDiff})
        Me.Panel2.Enabled = False
        Me.Panel2.Location = New System.Drawing.Point(8, 216)
        Me.Panel2.Size = New System.Drawing.Size(520, 40)
        Me.Label5.Location = New System.Drawing.Point(0, 6)
        Me.Label5.Size = New System.Drawing.Size(56, 20)
        Me.Label5.Text = "Action:"
        Me.comboAction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboAction.Location = New System.Drawing.Point(60, 2)
        Me.comboAction.Size = New System.Drawing.Size(100, 21)
        Me.butPerformDiff.Location = New System.Drawing.Point(170, 0)
        Me.butPerformDiff.Size = New System.Drawing.Size(120, 24)
        Me.butPerformDiff.Text = "Perform diff"
        '
        'txtMsg, progressBarMain and TimerMain
        '
        Me.txtMsg.Location = New System.Drawing.Point(8, 372)
        Me.txtMsg.Multiline = True
        Me.txtMsg.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMsg.Size = New System.Drawing.Size(544, 100)
        Me.progressBarMain.Location = New System.Drawing.Point(8, 480)
        Me.progressBarMain.Size = New System.Drawing.Size(544, 20)
        Me.TimerMain.Interval = 100
        '
        'frmMain
        '
        Me.ClientSize = New System.Drawing.Size(560, 508)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.PictureBox1, Me.lblMain, Me.tabMain, Me.txtMsg, Me.progressBarMain})
        Me.Menu = Me.menuMain
        Me.Text = "tdiff_label"
        Me.tabMain.ResumeLayout(False)
        Me.tbVobView.ResumeLayout(False)
        Me.tbDiffLabels.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub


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
