' Drives a ClearCase label comparison: the user picks a VOB, a view and two label types, and the
' form runs an external diff program inside that view and collects its CSV and HTML results. Load
' fills the VOB and drive lists. Choosing a VOB mounts it and resets both labels, and listing
' labels fills two identical pick lists. Each pick flows from list to text box to link label, and
' the link label texts, not the list selections, are what the diff and the describe links read.
' Panel1 and Panel2 are enabled only when the view and label texts hold no "<", and long
' operations bracket their work with Busy and FWorking.
Imports Microsoft.Win32
Imports ClearCase
Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    'Main entry point for this application
    <STAThread()> _
    Public Shared Sub Main()
        System.Windows.Forms.Application.Run(New frmMain())
    End Sub
#End Region
#Region " public "
    ''' <summary>
    ''' Shared by every handler: CCApp answers object queries for VOBs, views and label types, while
    ''' CTool runs cleartool commands given as strings and returns their text output.
    ''' </summary>
    Public CCApp As New ClearCase.Application
    Public CTool As New ClearCase.ClearTool
    Public FBusy As New frmBusy
    Public FWorking As New frmWorking
    Public Declare Function GetInputState Lib "user32" () As Integer
#End Region
#Region " Functions & Methods used by this Form "
    ''' <summary>
    ''' Starts or stops the progress display. Starting sets the bar to 2 (1 plus an increment of 1)
    ''' and lets TimerMain keep stepping it; stopping zeroes the bar and halts the timer. Any
    ''' failure is reported with location code 1, and the display is still reset.
    ''' </summary>
    Public Sub Busy(ByVal start As Boolean)
        Try
            If start Then
                progressBarMain.Value = 1 : progressBarMain.Increment(1)
                TimerMain.Start()
            Else
                progressBarMain.Value = 0 : progressBarMain.Increment(0)
                TimerMain.Stop()
            End If
        Catch
            ' Every handler reports errors in this same format with its own LOC number, so a
            ' message can be traced to the handler that raised it.
            MsgBox("TDIFF_LABEL:ERROR::" & Err.GetException.Message & "LOC::" & "1" & vbCrLf, MsgBoxStyle.Critical, "TDIFF_LABEL Error encountered...")
            progressBarMain.Value = 0 : progressBarMain.Increment(0)
            TimerMain.Stop()
        End Try
    End Sub
    ''' <summary>
    ''' Clicking the tab or Panel1 collapses the view and label lists, which their buttons make
    ''' visible on demand.
    ''' </summary>
    Private Sub tbVobView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbVobView.Click
        listTempViews.Visible = False
        listLabels1.Visible = False
        listLabels2.Visible = False
    End Sub
    ''' <summary>
    ''' Prepends msg to the message box so the newest line is on top. When clear is set, the old
    ''' text is dropped first. Otherwise, once the kept text reaches 10000 characters it is
    ''' discarded, so the box then holds only the new line.
    ''' </summary>
    Private Sub SysMsg(ByVal msg As String, ByVal clear As Boolean)
        If clear Then txtMsg.Text = ""
        Dim buffer As String = txtMsg.Text
        If buffer.Length >= 10000 Then
            txtMsg.Text = ""
            buffer = ""
        End If
        txtMsg.Text = msg & vbCrLf & buffer
    End Sub
#End Region
    ''' <summary>
    ''' Each tab's Tag holds its message, shown afresh on selection; both Select cases do nothing.
    ''' </summary>
    Private Sub tabMain_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabMain.SelectedIndexChanged
        SysMsg(CType(tabMain.TabPages(tabMain.SelectedIndex).Tag, String), True)
        Select Case tabMain.SelectedIndex
            Case 0
                Exit Select
            Case 1
                Exit Select
        End Select
    End Sub
    ''' <summary>
    ''' Enumerates every VOB through the ClearCase object model and adds each tag once. DoEvents
    ''' inside the loop lets the form repaint during the enumeration.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim vob As CCVOB
        Dim vobs As CCVOBs
        vobs = CCApp.VOBs
        FWorking.Start("Finding all VOBs...please wait")
        System.Windows.Forms.Application.DoEvents()
        Dim buffer As String
        For Each vob In vobs
            System.Windows.Forms.Application.DoEvents()

            With vob
                buffer = .TagName
                If Not Me.listVob.Items.Contains(buffer) Then
                    Me.listVob.Items.Add(buffer)
                End If

            End With
        Next
        ' Selecting the first VOB raises listVob_SelectedIndexChanged, which mounts it and resets
        ' the label fields.
        If listVob.Items.Count > 0 Then listVob.SelectedIndex = 0
        Me.txtMsg.Text = "Select VOB then specify a view to use to perform diffing of labels."
        FWorking.Quit()
        Me.comboAction.Items.Add("DIFF")
        Me.comboAction.SelectedIndex = 0
        ' Drive letters for the MVFS path; the diff builds its working folder from the drive, a
        ' colon and backslash, the view tag and the VOB tag.
        Me.comboMvfsDrive.Items.Add("D")
        Me.comboMvfsDrive.Items.Add("E")
        Me.comboMvfsDrive.Items.Add("F")
        Me.comboMvfsDrive.Items.Add("G")
        Me.comboMvfsDrive.Items.Add("H")
        Me.comboMvfsDrive.Items.Add("I")
        Me.comboMvfsDrive.Items.Add("J")
        Me.comboMvfsDrive.Items.Add("K")
        Me.comboMvfsDrive.Items.Add("L")
        Me.comboMvfsDrive.Items.Add("M")
        Me.comboMvfsDrive.Items.Add("N")
        Me.comboMvfsDrive.Items.Add("O")
        Me.comboMvfsDrive.Items.Add("P")
        Me.comboMvfsDrive.Items.Add("Q")
        Me.comboMvfsDrive.Items.Add("R")
        Me.comboMvfsDrive.Items.Add("S")
        Me.comboMvfsDrive.Items.Add("T")
        Me.comboMvfsDrive.Items.Add("U")
        Me.comboMvfsDrive.Items.Add("V")
        Me.comboMvfsDrive.Items.Add("X")
        Me.comboMvfsDrive.Items.Add("Y")
        Me.comboMvfsDrive.Items.Add("Z")
        ' The stored drive is read through GetRegistryValue, with "M" passed as its last argument.
        Me.comboMvfsDrive.Text = GetRegistryValue(CC_MVFS_DRIVE_KEY, CC_MVFS_DRIVE_KEY_VALUE, "M")
    End Sub
    ''' <summary>
    ''' Fills listTempViews with view tags once; later clicks jump to SKIP_ and only reshow the
    ''' cached list. cbMyViewsOnly_CheckedChanged empties the cache, so the next click enumerates
    ''' again with the new filter. With the filter on, user abc and tag abc_main give InStr 1, so
    ''' the tag is kept.
    ''' </summary>
    Private Sub butListAllViews_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butListAllViews.Click
        Try
            Dim user As String = GetUserName()
            If listTempViews.Items.Count > 0 Then GoTo SKIP_
            Busy(True)
            FWorking.Start("Getting list of views...please wait")
            System.Windows.Forms.Application.DoEvents()
            Dim views As CCViews
            Dim view As CCView
            views = CCApp.Views
            Dim buffer As String
            For Each view In views
                System.Windows.Forms.Application.DoEvents()
                With view
                    buffer = .TagName
                    FWorking.SetMsg("Found view --> " & buffer)
                    If Not listTempViews.Items.Contains(buffer) Then
                        If cbMyViewsOnly.Checked Then
                            ' The view tag and the user name are both lowercased, so case does
                            ' not matter. Any nonzero position counts as a match.
                            If InStr(1, buffer.ToLower, user.ToLower) Then
                                listTempViews.Items.Add(buffer)
                            End If
                        Else
                            listTempViews.Items.Add(buffer)
                        End If
                    End If
                End With
            Next
SKIP_:
            Busy(False)
            FWorking.Quit()
            ' An empty result hides the list and leaves txtSelectedView unchanged.
            If listTempViews.Items.Count <= 0 Then
                MessageBox.Show("No views found", "No views found", MessageBoxButtons.OK, MessageBoxIcon.Information)
                listTempViews.Visible = False
                Exit Sub
            End If
            listTempViews.Visible = True
        Catch
            listTempViews.Visible = True
            FWorking.Quit()
            Busy(False)
            MsgBox("TDIFF_LABEL:ERROR::" & Err.GetException.Message & "LOC::" & "2" & vbCrLf, MsgBoxStyle.Critical, "TDIFF_LABEL Error encountered...")
        End Try
    End Sub
    ''' <summary>
    ''' Copies the picked tag into txtSelectedView, whose TextChanged handler updates linkView and
    ''' Panel1; any exception here is ignored.
    ''' </summary>
    Private Sub listTempViews_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listTempViews.SelectedIndexChanged
        Try
            txtSelectedView.Text = listTempViews.SelectedItem
        Catch
        End Try
    End Sub

    Private Sub tbVobView_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tbVobView.MouseMove
    End Sub
    ''' <summary>
    ''' A double-click closes the list after a choice; the selection already copied stays.
    ''' </summary>
    Private Sub listTempViews_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles listTempViews.DoubleClick
        listTempViews.Visible = False
    End Sub
    ''' <summary>
    ''' linkLabel1 mirrors the first label text; the diff and the label describe link read this link
    ''' label.
    ''' </summary>
    Private Sub txtLabelOne_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabelOne.TextChanged
        Me.linkLabel1.Text = txtLabelOne.Text
    End Sub

    Private Sub txtLabelTwo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabelTwo.TextChanged, txtLabelOne.TextChanged
        Me.linkLabel2.Text = txtLabelTwo.Text
        ' InStr returns 0 when "<" is absent, which compares equal to False. The diff panel is
        ' enabled only when neither label text contains "<", that is, when both labels have been
        ' chosen. It runs for a change of either label, so they can be chosen in any order.
        If InStr(1, txtLabelOne.Text, "<", vbBinaryCompare) = False And _
           InStr(1, txtLabelTwo.Text, "<", vbBinaryCompare) = False Then
            Panel2.Enabled = True
        Else
            Panel2.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Mirrors the view into linkView and enables Panel1 only when the text has no "&lt;" and a VOB
    ''' is selected. InStr returns a position, so a text such as "&lt;view&gt;" gives 1, which
    ''' counts as true and disables the panel.
    ''' </summary>
    Private Sub txtSelectedView_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSelectedView.TextChanged
        linkView.Text = txtSelectedView.Text
        If InStr(1, txtSelectedView.Text, "<", vbBinaryCompare) Or _
           listVob.SelectedItems.Count <= 0 Then
            Panel1.Enabled = False
        Else
            Panel1.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Resets everything that depends on the VOB. Both label lists are emptied, the second label
    ''' controls stay disabled until labels are listed again, and both label texts go back to their
    ''' Tag values. Then cleartool mounts the chosen VOB. On Error Resume Next lets the handler run
    ''' to the end even if a step, the mount included, fails.
    ''' </summary>
    Private Sub listVob_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listVob.SelectedIndexChanged
        On Error Resume Next
        If listVob.Items.Count <= 0 Then Exit Sub
        linkVob.Text = listVob.SelectedItem
        Me.listLabels1.Items.Clear()
        Me.listLabels2.Items.Clear()

        Me.butListLabels2.Enabled = False
        txtLabelTwo.Enabled = False

        txtLabelOne.Text = CType(txtLabelOne.Tag, String)
        txtLabelTwo.Text = CType(txtLabelTwo.Tag, String)
        CTool.CmdExec("mount " & listVob.SelectedItem)
    End Sub

    ''' <summary>
    ''' Lists the label types of the VOB in linkVob, but only when the first list is still empty and
    ''' the VOB text has no "&lt;"; otherwise it just shows the existing list. Both lists get the
    ''' same names, skipping duplicates and the BACKSTOP and CHECKEDOUT types. The second label
    ''' controls are enabled only after such a fill.
    ''' </summary>
    Private Sub butListLabels1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butListLabels1.Click
        Dim vob As CCVOB
        Dim label_ As CCLabelType
        Dim labels As CCLabelTypes
        Dim _vob_ As String
        Try
            _vob_ = linkVob.Text
            If listLabels1.Items.Count <= 0 And InStr(1, _vob_, "<") = 0 Then
                Busy(True)
                FWorking.Start("Finding all labels...please wait")
                System.Windows.Forms.Application.DoEvents()
                listLabels2.Visible = False
                listLabels1.Items.Clear()
                listLabels2.Items.Clear()
                ' Looks the VOB up by the tag in linkVob, which listVob_SelectedIndexChanged keeps
                ' equal to the selection.
                vob = CCApp.VOB(_vob_)
                labels = vob.LabelTypes(False, False)
                Dim buffer As String
                For Each label_ In labels
                    System.Windows.Forms.Application.DoEvents()
                    With label_
                        buffer = .Name
                        FWorking.SetMsg("Found label --> " & buffer)
                        If Not listLabels1.Items.Contains(buffer) And (Not buffer.Equals("BACKSTOP")) And (Not buffer.Equals("CHECKEDOUT")) Then
                            listLabels1.Items.Add(buffer)
                            listLabels2.Items.Add(buffer)
                        End If
                    End With
                Next
                Me.butListLabels2.Enabled = True
                txtLabelTwo.Enabled = True
            End If
            ' Runs in either branch, so a repeat click redisplays the cached labels.
            listLabels1.Visible = True
            FWorking.Quit()
            Busy(False)
        Catch
            MsgBox("TDIFF_LABEL:ERROR::" & Err.GetException.Message & "LOC::" & "3" & vbCrLf, MsgBoxStyle.Critical, "TDIFF_LABEL Error encountered...")
            listLabels1.Visible = True
            FWorking.Quit()
            Busy(False)
        End Try
    End Sub

    ''' <summary>
    ''' Picking a label writes it to the text box, which feeds the link label and the Panel2 check.
    ''' </summary>
    Private Sub listLabels1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listLabels1.SelectedIndexChanged
        txtLabelOne.Text = listLabels1.SelectedItem
    End Sub

    Private Sub listLabels2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listLabels2.SelectedIndexChanged
        txtLabelTwo.Text = listLabels2.SelectedItem
    End Sub
    Private Sub listLabels1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles listLabels1.DoubleClick
        listLabels1.Visible = False
    End Sub
    Private Sub listLabels2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles listLabels2.DoubleClick
        listLabels2.Visible = False
    End Sub
    ''' <summary>
    ''' Does nothing until butListLabels1 has filled the list; both lists are filled together, so
    ''' the second needs no enumeration of its own.
    ''' </summary>
    Private Sub butListLabels2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butListLabels2.Click
        If listLabels2.Items.Count <= 0 Then Exit Sub
        listLabels2.Visible = True
    End Sub

    Private Sub Panel1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    End Sub

    ''' <summary>
    ''' Runs the external diff for the two link-label labels in the chosen view and copies its
    ''' output next to the application. For example, drive M, view v1, VOB tag \vobx and labels A
    ''' and B give the working folder M:\v1\vobx. M:\v1\vobx\A_B_diff.csv and A_B_diff.html are then
    ''' copied to AppPath() plus the same names. The form is minimized while this runs and restored
    ''' on success or failure.
    ''' </summary>
    Private Sub butPerformDiff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butPerformDiff.Click
        Dim label_1 As String : Dim label_2 As String

        Try
            label_1 = Me.linkLabel1.Text
            label_2 = Me.linkLabel2.Text
            Busy(True)
            FWorking.Start("Diffing labels " & label_1 & " and " & label_2 & " please wait...")
            System.Windows.Forms.Application.DoEvents()
            Me.WindowState = FormWindowState.Minimized
            Dim view As CCView
            Dim cmd_line As String
            Dim cmd_path_ As String
            Dim _mvfs_ext_path_ As String
            Dim app_path_ As String
            '----- variables ----
            Dim _label_1_and_label_2_diff_CSV_ As String
            Dim src_ As String
            Dim dest_ As String
            Dim _label_1_and_label_2_diff_HTML_ As String
            Dim sSrc_ As String
            Dim sDest_ As String
            '----- variables ----
            view = CCApp.View(Me.txtSelectedView.Text)
            ' A view that is not active is started first, so its MVFS path exists before ChDir
            ' uses it.
            If Not view.IsActive Then
                CTool.CmdExec("startview " & Me.txtSelectedView.Text)
            End If
            ' AppPath() is joined directly to file names, so it must already end in a path
            ' separator.
            app_path_ = AppPath()
            cmd_path_ = """" & app_path_ & "cc_diff_label.exe" & """"
            '-s outputs html+csv file
            System.Windows.Forms.Application.DoEvents()
            _label_1_and_label_2_diff_CSV_ = label_1 & "_" & label_2 & "_diff.csv"
            _label_1_and_label_2_diff_HTML_ = label_1 & "_" & label_2 & "_diff.html"
            ' Quotes are stripped from each label so it stays one quoted argument, e.g. "A" "B" -s
            ' after the quoted program path.
            cmd_line = cmd_path_ & Space(1) & """" & label_1.Replace("""", "") & """" & Space(1) & """" & label_2.Replace("""", "") & """" & " -s"
            ' The VOB tag is appended with no separator, so it must start with one, as \vobx does
            ' in the example.
            _mvfs_ext_path_ = Me.comboMvfsDrive.Text & ":\" & Me.linkView.Text & Me.linkVob.Text
            src_ = _mvfs_ext_path_ & "\" & _label_1_and_label_2_diff_CSV_
            dest_ = app_path_ & _label_1_and_label_2_diff_CSV_
            sSrc_ = _mvfs_ext_path_ & "\" & _label_1_and_label_2_diff_HTML_
            sDest_ = app_path_ & _label_1_and_label_2_diff_HTML_
            ' The program runs with the VOB folder as its current directory, which is where src_
            ' and sSrc_ expect its output. The copies that follow need those files to exist once
            ' RunIt returns.
            ChDir(_mvfs_ext_path_)
            RunIt(cmd_line, AppWinStyle.Hide, True)
            ' Restores the current directory to the application folder before copying.
            ChDir(app_path_)
            FileCopy(src_, dest_)
            FileCopy(sSrc_, sDest_)
            FWorking.Quit()
            Busy(False)
            MessageBox.Show("Finished.  Saved result to file: " & vbCrLf & dest_ & vbCrLf & "and Html file: " & vbCrLf & sDest_, "Finished diff", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Opens the copied HTML result, not the one inside the view.
            LaunchWebBrowser("file://" & sDest_)
            Me.WindowState = FormWindowState.Normal
        Catch
            MsgBox("TDIFF_LABEL:ERROR::" & Err.GetException.Message & "LOC::" & "5" & vbCrLf, MsgBoxStyle.Critical, "TDIFF_LABEL Error encountered...")
            FWorking.Quit()
            Busy(False)
            Me.WindowState = FormWindowState.Normal
        End Try
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Close()
    End Sub

    ''' <summary>
    ''' Cycles the bar while busy: it climbs by one each tick and wraps to 1 at Maximum. With
    ''' Maximum 100, the value goes 99, 100, 1, 2. DoEvents keeps the form responsive between steps.
    ''' </summary>
    Private Sub TimerMain_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerMain.Tick
        System.Windows.Forms.Application.DoEvents()
        If progressBarMain.Value >= progressBarMain.Maximum Then
            progressBarMain.Value = 1
        Else
            progressBarMain.Value += 1
        End If
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Dim msg As String
        msg = "This utility is provided as is, without warranty, either expressed " & vbCrLf & "or implied.  " & vbCrLf & _
        "Programmed by Jane Doe"
        MessageBox.Show(msg, "About this utility", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' The picture and the main label both open the same fixed web page on double-click.
    ''' </summary>
    Private Sub PictureBox1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.DoubleClick
        LaunchWebBrowser("http://www.toolmaker.example")
    End Sub

    Private Sub Panel1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel1.Click
        Me.listTempViews.Visible = False
        listLabels1.Visible = False
        listLabels2.Visible = False

    End Sub

    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

    End Sub
    Private Sub lblMain_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblMain.Click
    End Sub

    Private Sub lblMain_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblMain.DoubleClick
        LaunchWebBrowser("http://www.toolmaker.example")
    End Sub

    ''' <summary>
    ''' Describes the first label type with cleartool and shows the output. Label A in VOB \vobx
    ''' runs desc -l lbtype:A@\vobx.
    ''' </summary>
    Private Sub linkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkLabel1.LinkClicked
        Try
            Const LBTYPE_HEADER As String = "lbtype:"
            Const PREFIX_ As String = "desc -l "
            Const _AT_ As String = "@"
            Dim cmd As String : Dim details As String
            Dim label_ As String = Me.linkLabel1.Text
            Dim vob As String = CType(listVob.SelectedItem, String)
            cmd = PREFIX_ & LBTYPE_HEADER & label_ & _AT_ & vob
            details = CTool.CmdExec(cmd)
            MessageBox.Show("DETAIL: " & vbCrLf & details, "Detail of label: " & label_, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch
            MsgBox("TDIFF_LABEL:ERROR::" & Err.GetException.Message & "LOC::" & "6" & vbCrLf, MsgBoxStyle.Critical, "TDIFF_LABEL Error encountered...")
        End Try
    End Sub
    ''' <summary>
    ''' Same as linkLabel1_LinkClicked for the second label, reporting location 7.
    ''' </summary>
    Private Sub linkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkLabel2.LinkClicked
        Try
            Const LBTYPE_HEADER As String = "lbtype:"
            Const PREFIX_ As String = "desc -l "
            Const _AT_ As String = "@"
            Dim cmd As String : Dim details As String
            Dim label_ As String = Me.linkLabel2.Text
            Dim vob As String = CType(listVob.SelectedItem, String)
            cmd = PREFIX_ & LBTYPE_HEADER & label_ & _AT_ & vob
            details = CTool.CmdExec(cmd)
            MessageBox.Show("DETAIL: " & vbCrLf & details, "Detail of label: " & label_, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch
            MsgBox("TDIFF_LABEL:ERROR::" & Err.GetException.Message & "LOC::" & "7" & vbCrLf, MsgBoxStyle.Critical, "TDIFF_LABEL Error encountered...")
        End Try

    End Sub
    ''' <summary>
    ''' Describes the VOB shown in linkVob, e.g. desc -l vob:\vobx.
    ''' </summary>
    Private Sub linkVob_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkVob.LinkClicked
        Try
            Const PREFIX_ As String = "desc -l vob:"
            Dim cmd As String : Dim details As String
            Dim vob As String = linkVob.Text
            cmd = PREFIX_ & vob
            details = CTool.CmdExec(cmd)
            MessageBox.Show("DETAIL: " & vbCrLf & details, "Detail of vob: " & vob, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch
            MsgBox("TDIFF_LABEL:ERROR::" & Err.GetException.Message & "LOC::" & "8" & vbCrLf, MsgBoxStyle.Critical, "TDIFF_LABEL Error encountered...")
        End Try
    End Sub
    ''' <summary>
    ''' Lists the view in linkView with its full properties through cleartool lsview.
    ''' </summary>
    Private Sub linkView_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkView.LinkClicked
        Try
            Const PREFIX_ As String = "lsview -l -full -properties "
            Dim cmd As String : Dim details As String
            Dim view As String = linkView.Text
            cmd = PREFIX_ & view
            details = CTool.CmdExec(cmd)
            MessageBox.Show("DETAIL: " & vbCrLf & details, "Detail of view: " & view, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch
            MsgBox("TDIFF_LABEL:ERROR::" & Err.GetException.Message & "LOC::" & "9" & vbCrLf, MsgBoxStyle.Critical, "TDIFF_LABEL Error encountered...")
        End Try
    End Sub
    ''' <summary>
    ''' Opens help\main.html under the application folder as a file URL.
    ''' </summary>
    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        Dim app_path As String
        Dim url As String
        app_path = AppPath()
        url = "file://" & app_path & "help\main.html"
        LaunchWebBrowser(url)
    End Sub
    Private Sub Button5_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim view As String
        Dim user As String
        view = "jdoe00__vde_main"
        user = "jdoe00"
        MsgBox("user replace user = " & user.Replace(user, "") & vbCrLf & _
            "user replace view = " & view.Replace(user, "") & "")
    End Sub

    ''' <summary>
    ''' Changing the filter discards the cached views, so butListAllViews_Click enumerates again. It
    ''' also resets the view text to its Tag, which re-runs the Panel1 check.
    ''' </summary>
    Private Sub cbMyViewsOnly_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbMyViewsOnly.CheckedChanged
        listTempViews.Items.Clear()
        Me.txtSelectedView.Text = CType(txtSelectedView.Tag, String)
    End Sub
End Class
