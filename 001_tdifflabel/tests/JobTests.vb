Imports System.IO
Imports System.Reflection
Imports Microsoft.Win32

''' <summary>
''' Drives frmMain as a user would, over the ClearCase and cc_diff_label stand-ins, with a data
''' folder each test writes for itself. The MVFS drive (Q, from the registry) is the folder "Q:"
''' under the program's folder, which is also the current folder, as when started from there.
''' </summary>
Public Class JobTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own data folder, because the random name differs every time, so
    ''' tests never see each other's files.
    ''' </summary>
    Private ReadOnly Data As String = Path.Combine(Path.GetTempPath(), "tdifflabel_" & Guid.NewGuid().ToString("N"))
    Private ReadOnly User As String = GetUserName().ToLower()
    Private ReadOnly BrowserLog As String = Path.Combine(AppPath(), "browser.log")
    ''' <summary>
    ''' Holds the drive value found in the registry before the test, or Nothing if there was none;
    ''' Dispose restores it or deletes the value.
    ''' </summary>
    Private ReadOnly SavedDrive As Object
    ''' <summary>
    ''' Set by Open; Dispose releases it together with its FWorking and FBusy windows.
    ''' </summary>
    Private Form As frmMain

    Public Sub New()
        ' The predefined label types are present as empty label files so that Job06 can check that
        ' they are left out of the label lists.
        For Each label As String In New String() {"BACKSTOP", "CHECKEDOUT"}
            WriteData("vobs\proj\" & label, "")
        Next
        ' REL_1 and REL_2 agree only on a.c: b.c moves from version 2 to 4, c.c is only in REL_1
        ' and d.c only in REL_2, which gives exactly the three rows Job08 expects.
        WriteData("vobs\proj\REL_1", "\proj\a.c@@\main\1" & vbLf & "\proj\b.c@@\main\2" & vbLf & "\proj\c.c@@\main\1")
        WriteData("vobs\proj\REL_2", "\proj\a.c@@\main\1" & vbLf & "\proj\b.c@@\main\4" & vbLf & "\proj\d.c@@\main\1")
        WriteData("vobs\alpha\A_1", "")
        ' The view is named after the current user so that My Views Only keeps exactly one of the
        ' two views.
        WriteData("views\" & User & "_dev", "")
        WriteData("views\other_dev", "")
        Environment.SetEnvironmentVariable("CLEARCASE_STUB_DATA", Data)
        ' CreateSubKey opens the key or creates it, so the drive can be set even where no MVFS key
        ' exists yet.
        Using drive As RegistryKey = Registry.LocalMachine.CreateSubKey(CC_MVFS_DRIVE_KEY)
            SavedDrive = drive.GetValue(CC_MVFS_DRIVE_KEY_VALUE)
            drive.SetValue(CC_MVFS_DRIVE_KEY_VALUE, "Q")
        End Using
        ChDir(AppPath())
        ' A leftover drive folder would leave views active and VOBs mounted from an earlier test;
        ' tests that need an active view create its folder themselves.
        If Directory.Exists("Q:") Then Directory.Delete("Q:", True)
        ' The browser: a script named xdg-open, which Mono runs to open a URL, that logs the URL.
        Dim browser As String = Path.Combine(AppPath(), "browser")
        Directory.CreateDirectory(browser)
        ' The script appends its first argument to the log; the log path is single-quoted for the
        ' shell.
        File.WriteAllText(Path.Combine(browser, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" >> '" & BrowserLog & "'" & vbLf)
        ' Shell waits for chmod to finish so the script is executable before any test runs it.
        Shell("chmod +x " & Path.Combine(browser, "xdg-open"), AppWinStyle.Hide, True)
        ' PATH is process-wide and every test instance runs this constructor, so the folder is
        ' prepended only once.
        If Not Environment.GetEnvironmentVariable("PATH").StartsWith(browser) Then
            Environment.SetEnvironmentVariable("PATH", browser & ":" & Environment.GetEnvironmentVariable("PATH"))
        End If
        ' Clears URLs from earlier tests so that Browsed counts only the ones this test opens.
        File.Delete(BrowserLog)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The FWorking and FBusy windows are disposed as well, so none is left over for the next
        ' test.
        If Form IsNot Nothing Then Form.Dispose() : Form.FWorking.Dispose() : Form.FBusy.Dispose()
        Directory.Delete(Data, True)
        Using drive As RegistryKey = Registry.LocalMachine.CreateSubKey(CC_MVFS_DRIVE_KEY)
            ' The value is deleted when none existed before, so the registry is left as the test
            ' found it.
            If SavedDrive Is Nothing Then drive.DeleteValue(CC_MVFS_DRIVE_KEY_VALUE) Else drive.SetValue(CC_MVFS_DRIVE_KEY_VALUE, SavedDrive)
        End Using
    End Sub

    Private Sub WriteData(ByVal name As String, ByVal text As String)
        ' The backslashes in the names are turned into forward slashes because the tests run under
        ' Mono on a Unix-like system, where Path.Combine does not treat a backslash as a
        ' separator.
        Dim file As String = Path.Combine(Data, name.Replace("\", "/"))
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        IO.File.WriteAllText(file, text)
    End Sub

    Private Sub Open()
        Form = New frmMain()
        Form.Show()
        ' Lets the queued messages and load handlers run before the test reads the controls.
        Application.DoEvents()
    End Sub

    ''' <summary>Picks the first view of the list and the VOB \proj, then lists the labels.</summary>
    Private Sub OpenAndChoose(ByVal view As String)
        Open()
        Form.butListAllViews.PerformClick()
        Form.listTempViews.SelectedItem = view
        Form.listVob.SelectedItem = "\proj"
        ' Tab 1 is the labels tab (Job02 pairs it with tbDiffLabels), which the label buttons
        ' belong to.
        Form.tabMain.SelectedIndex = 1
        Form.butListLabels1.PerformClick()
    End Sub

    ''' <summary>Runs the action, closing each message box it opens; gives caption|text of each.</summary>
    Private Function Boxes(ByVal action As Action, Optional ByVal whileOpen As Action = Nothing) As List(Of String)
        Dim seen As New List(Of String)
        Dim timer As New Timer With {.Interval = 50}
        ' The handler runs on the UI thread, and the modal loop of a message box still dispatches
        ' these ticks, so each box can be read and closed while the action is blocked inside
        ' MessageBox.Show.
        AddHandler timer.Tick, Sub()
                                   ' Under Mono a message box is a form of type MessageBoxForm
                                   ' whose text is kept in the private field msgbox_text. The
                                   ' forms are copied to an array first because closing one
                                   ' changes OpenForms while it is being walked.
                                   For Each open As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                       If open.GetType().Name <> "MessageBoxForm" Then Continue For
                                       seen.Add(open.Text & "|" & CStr(open.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(open)))
                                       ' whileOpen runs before the box closes, so it sees the
                                       ' form's state at the moment of the error, such as its busy
                                       ' feedback.
                                       If whileOpen IsNot Nothing Then whileOpen()
                                       open.Close()
                                   Next
                               End Sub
        timer.Start()
        action()
        ' Disposing the timer stops it, so boxes opened after the action returns are not caught.
        timer.Dispose()
        Return seen
    End Function

    ''' <summary>
    ''' Keeps the message loop turning for a while so that timers and calls marshalled from other
    ''' threads can run, sleeping 10 ms a round rather than spinning.
    ''' </summary>
    Private Shared Sub Pump(ByVal milliseconds As Integer)
        Dim until As Date = Now.AddMilliseconds(milliseconds)
        Do While Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>
    ''' Raises events that have no public trigger by invoking the control's protected On… method
    ''' through reflection.
    ''' </summary>
    Private Shared Sub Fire(ByVal target As Control, ByVal handler As String, ByVal e As EventArgs)
        target.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, New Object() {e})
    End Sub

    Private Function Clicked(ByVal link As LinkLabel) As List(Of String)
        ' Clicks the first link of the label and returns every box the click shows.
        Return Boxes(Sub() Fire(link, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(link.Links(0))))
    End Function

    ''' <summary>The URLs the browser was asked to open, waiting a little for it.</summary>
    Private Function Browsed(ByVal count As Integer) As String()
        ' The browser script runs as a separate process, so the log is polled for up to 100 × 50
        ' ms, about five seconds. The lines found are returned even if there are fewer than count,
        ' which lets the assertion show what was actually opened.
        For tries As Integer = 1 To 100
            If File.Exists(BrowserLog) AndAlso File.ReadAllLines(BrowserLog).Length >= count Then Exit For
            Threading.Thread.Sleep(50)
        Next
        Return File.ReadAllLines(BrowserLog)
    End Function

    <Fact>
    Public Sub Job01_StartListsVobsSelectsAndMountsTheFirstAndShowsTheDrive()
        ' An existing view folder makes other_dev active, so mounting the first VOB also creates
        ' its folder in that view.
        Directory.CreateDirectory("Q:/other_dev")
        Open()
        Assert.Equal(New Object() {"\alpha", "\proj"}, Form.listVob.Items.Cast(Of Object).ToArray())
        Assert.Equal(0, Form.listVob.SelectedIndex)
        Assert.True(Directory.Exists("Q:/other_dev/alpha"), "the first VOB is mounted in the active view")
        Assert.StartsWith("Finding all VOBs", Form.FWorking.lblMain.Text)
        Assert.False(Form.FWorking.Visible)
        Assert.Equal(New Object() {"DIFF"}, Form.comboAction.Items.Cast(Of Object).ToArray())
        Assert.Equal("DIFF", Form.comboAction.Text)
        ' M stays offered as a drive even though the registry selects Q.
        Assert.Contains("M", Form.comboMvfsDrive.Items.Cast(Of String))
        Assert.Equal("Q", Form.comboMvfsDrive.Text)
        ' No value named "other" exists under the key, so the supplied default comes back.
        Assert.Equal("none", GetRegistryValue(CC_MVFS_DRIVE_KEY, "other", "none"))
    End Sub

    <Fact>
    Public Sub Job02_SelectingATabShowsItsMessage()
        Open()
        Form.tabMain.SelectedIndex = 1
        Assert.Equal(Form.tbDiffLabels.Tag & vbCrLf, Form.txtMsg.Text)
        Form.tabMain.SelectedIndex = 0
        Assert.Equal(Form.tbVobView.Tag & vbCrLf, Form.txtMsg.Text)
    End Sub

    <Fact>
    Public Sub Job03_ListsTheViewsOnceAndMyViewsOnlyKeepsTheUsersViews()
        Open()
        Form.butListAllViews.PerformClick()
        ' A second click must not add the views again: two views, not four.
        Form.butListAllViews.PerformClick()
        ' The views are sorted before comparing, so the test does not depend on the order the form
        ' lists them in.
        Assert.Equal(New String() {"other_dev", User & "_dev"}, Form.listTempViews.Items.Cast(Of String).OrderBy(Function(v) v).ToArray())
        Assert.True(Form.listTempViews.Visible)
        Form.listTempViews.SelectedIndex = 0
        ' Turning on My Views Only empties the list and resets the selected view to its
        ' placeholder, even with a view already selected.
        Form.cbMyViewsOnly.Checked = True
        Assert.Equal(0, Form.listTempViews.Items.Count)
        Assert.Equal("<select a view>", Form.txtSelectedView.Text)
        Form.butListAllViews.PerformClick()
        Assert.Equal(New Object() {User & "_dev"}, Form.listTempViews.Items.Cast(Of Object).ToArray())
    End Sub

    <Fact>
    Public Sub Job03_NoViewsSaysSo()
        File.Delete(Path.Combine(Data, "views/other_dev"))
        Open()
        Form.cbMyViewsOnly.Checked = True
        ' With both view files gone the listing finds nothing, and a box whose caption and text
        ' are both "No views found" is expected.
        File.Delete(Path.Combine(Data, "views/" & User & "_dev"))
        Assert.Equal(New String() {"No views found|No views found"}, Boxes(Sub() Form.butListAllViews.PerformClick()))
        Assert.False(Form.listTempViews.Visible)
    End Sub

    <Fact>
    Public Sub Job04_ChoosingAViewEnablesTheLabelsOnlyWithAVob()
        Open()
        Form.butListAllViews.PerformClick()
        Form.listTempViews.SelectedItem = "other_dev"
        Assert.Equal("other_dev", Form.txtSelectedView.Text)
        Assert.Equal("other_dev", Form.linkView.Text)
        Assert.True(Form.Panel1.Enabled)
        Fire(Form.listTempViews, "OnDoubleClick", EventArgs.Empty)
        Assert.False(Form.listTempViews.Visible)
        ' The placeholder counts as no view, so the panel is disabled.
        Form.txtSelectedView.Text = "<no view>"
        Assert.False(Form.Panel1.Enabled)
        Form.listVob.ClearSelected()
        ' A real view without a VOB still leaves the panel disabled: both are needed.
        Form.txtSelectedView.Text = "other_dev"
        Assert.False(Form.Panel1.Enabled)
    End Sub

    <Fact>
    Public Sub Job05_ChoosingAVobResetsTheLabelsAndMountsIt()
        Directory.CreateDirectory("Q:/other_dev")
        OpenAndChoose("other_dev")
        Form.listLabels1.SelectedItem = "REL_1"
        Form.listLabels2.SelectedItem = "REL_2"
        Form.listVob.SelectedItem = "\alpha"
        Assert.Equal("\alpha", Form.linkVob.Text)
        ' Choosing another VOB must empty both label lists and reset the label texts and buttons.
        Assert.Equal(0, Form.listLabels1.Items.Count + Form.listLabels2.Items.Count)
        Assert.False(Form.butListLabels2.Enabled Or Form.txtLabelTwo.Enabled)
        Assert.Equal("<select first label>|<select second label>", Form.txtLabelOne.Text & "|" & Form.txtLabelTwo.Text)
        Assert.False(Form.Panel2.Enabled)
        ' Mounting creates the VOB folder in each active view, and other_dev is active because its
        ' folder was created above.
        Assert.True(Directory.Exists("Q:/other_dev/alpha"))
    End Sub

    <Fact>
    Public Sub Job06_ListsTheLabelsOnceWithoutThePredefinedOnes()
        Open()
        Form.butListAllViews.PerformClick()
        Form.listTempViews.SelectedItem = "other_dev"
        Form.listVob.SelectedItem = "\proj"
        Form.tabMain.SelectedIndex = 1
        Assert.False(Form.butListLabels2.Enabled)
        Form.butListLabels1.PerformClick()
        ' The labels are listed once, however often the button is clicked, and both lists are
        ' filled from that one listing.
        Form.butListLabels1.PerformClick()
        Assert.Equal(New Object() {"REL_1", "REL_2"}, Form.listLabels1.Items.Cast(Of Object).ToArray())
        Assert.Equal(New Object() {"REL_1", "REL_2"}, Form.listLabels2.Items.Cast(Of Object).ToArray())
        Assert.True(Form.listLabels1.Visible And Form.txtLabelTwo.Enabled)
        Assert.False(Form.listLabels2.Visible)
        Form.butListLabels2.PerformClick()
        Assert.True(Form.listLabels2.Visible)
    End Sub

    <Fact>
    Public Sub Job07_ChoosingBothLabelsEnablesTheDiff()
        OpenAndChoose("other_dev")
        Form.listLabels1.SelectedItem = "REL_2"
        Assert.Equal("REL_2|REL_2", Form.txtLabelOne.Text & "|" & Form.linkLabel1.Text)
        Assert.False(Form.Panel2.Enabled)
        Form.butListLabels2.PerformClick()
        Form.listLabels2.SelectedItem = "REL_1"
        Assert.Equal("REL_1|REL_1", Form.txtLabelTwo.Text & "|" & Form.linkLabel2.Text)
        Assert.True(Form.Panel2.Enabled)
        ' Setting the text back to a placeholder disables the diff again.
        Form.txtLabelTwo.Text = "<none>"
        Assert.False(Form.Panel2.Enabled)
        Form.txtLabelOne.Text = "<none>"
        Form.listLabels2.SelectedItem = "REL_2"
        Form.listLabels1.SelectedItem = "REL_1"
        ' The panel must also enable when the second label is chosen first.
        Assert.True(Form.Panel2.Enabled, "the second label chosen first")
    End Sub

    <Fact>
    Public Sub Job08_PerformDiffStartsTheViewAndSavesAndOpensTheReports()
        OpenAndChoose("other_dev")
        Form.listLabels1.SelectedItem = "REL_1"
        Form.listLabels2.SelectedItem = "REL_2"
        Dim csv As String = AppPath() & "REL_1_REL_2_diff.csv"
        Dim html As String = AppPath() & "REL_1_REL_2_diff.html"
        ' The old report is deleted so that the check reads the file written by this run.
        File.Delete(csv)
        Dim shown As List(Of String) = Boxes(Sub() Form.butPerformDiff.PerformClick())
        Assert.Equal(New String() {"Finished diff|Finished.  Saved result to file: " & vbCrLf & csv & vbCrLf & "and Html file: " & vbCrLf & html}, shown)
        Assert.True(Directory.Exists("Q:/other_dev/proj"), "the view was started")
        ' a.c has version \main\1 under both labels, so it is left out; a version missing under
        ' one label gives an empty column.
        Assert.Equal(New String() {"element,REL_1,REL_2", "\proj\b.c,\main\2,\main\4", "\proj\c.c,\main\1,", "\proj\d.c,,\main\1"}, File.ReadAllLines(csv))
        Assert.Contains("<td>\proj\b.c</td><td>\main\2</td><td>\main\4</td>", File.ReadAllText(html))
        Assert.Equal(New String() {"file://" & html}, Browsed(1))
        Assert.Equal(FormWindowState.Normal, Form.WindowState)
    End Sub

    <Fact>
    Public Sub Job08_Job11_AFailedDiffShowsTheErrorBoxAndStopsTheBusyFeedback()
        OpenAndChoose("other_dev")
        Form.listLabels1.SelectedItem = "REL_1"
        Form.listLabels2.SelectedItem = "REL_2"
        ' Without the REL_2 file the diff tool cannot find that label and fails.
        File.Delete(Path.Combine(Data, "vobs/proj/REL_2"))
        Dim busy As String = ""
        Dim shown As List(Of String) = Boxes(Sub() Form.butPerformDiff.PerformClick(),
                                             Sub() busy = Form.TimerMain.Enabled & " " & Form.FWorking.Visible & " " & Form.FWorking.lblMain.Text)
        Assert.Single(shown)
        Assert.StartsWith("TDIFF_LABEL Error encountered...|TDIFF_LABEL:ERROR::", shown(0))
        ' Captured while the error box was open: the timer ran and the working window showed the
        ' diff message.
        Assert.Equal("True True Diffing labels REL_1 and REL_2 please wait...", busy)
        Assert.False(Form.TimerMain.Enabled Or Form.FWorking.Visible)
        Assert.Equal(0, Form.progressBarMain.Value)
    End Sub

    <Fact>
    Public Sub Job09_TheLinksShowTheDetailsFromCleartool()
        OpenAndChoose(User & "_dev")
        Form.listLabels1.SelectedItem = "REL_1"
        Assert.Equal(New String() {"Detail of label: REL_1|DETAIL: " & vbCrLf & New ClearCase.ClearTool().CmdExec("desc -l lbtype:REL_1@\proj")}, Clicked(Form.linkLabel1))
        Assert.Contains("\proj\b.c@@\main\2", Clicked(Form.linkLabel1)(0))
        Assert.StartsWith("Detail of vob: \proj|DETAIL: " & vbCrLf & "versioned object base ""\proj""", Clicked(Form.linkVob)(0))
        Assert.StartsWith("Detail of view: " & User & "_dev|DETAIL: " & vbCrLf & "Tag: " & User & "_dev", Clicked(Form.linkView)(0))
    End Sub

    <Fact>
    Public Sub Job09_AFailedClearCaseCallShowsTheErrorBox()
        Open()
        Form.txtSelectedView.Text = "gone"
        Assert.StartsWith("TDIFF_LABEL Error encountered...|TDIFF_LABEL:ERROR::cleartool: Error:", Clicked(Form.linkView).Single())
    End Sub

    <Fact>
    Public Sub Job10_MenusAndLinks()
        Open()
        Form.MenuItem6.PerformClick()
        Assert.True(File.Exists(Path.Combine(AppPath(), "help/main.html")))
        Assert.StartsWith("About this utility|This utility is provided as is", Boxes(Sub() Form.MenuItem3.PerformClick()).Single())
        Fire(Form.PictureBox1, "OnDoubleClick", EventArgs.Empty)
        Fire(Form.lblMain, "OnDoubleClick", EventArgs.Empty)
        ' The help URL keeps the backslash the program puts in its path; the picture and the label
        ' both open the same site.
        Assert.Equal(New String() {"file://" & AppPath() & "help\main.html", "http://www.toolmaker.example", "http://www.toolmaker.example"}, Browsed(3))
        Form.MenuItem2.PerformClick()
        Assert.True(Form.IsDisposed)
    End Sub

    <Fact>
    Public Sub Job11_ListingLabelsOfAMissingVobShowsTheErrorBoxWhileBusy()
        OpenAndChoose("other_dev")
        Form.listVob.SelectedItem = "\alpha"
        ' The VOB folder is removed after it was selected, so the labels listing fails inside
        ' cleartool.
        Directory.Delete(Path.Combine(Data, "vobs/alpha"), True)
        Dim busy As String = ""
        Dim shown As List(Of String) = Boxes(Sub() Form.butListLabels1.PerformClick(),
                                             Sub() busy = Form.TimerMain.Enabled & " " & Form.FWorking.Visible)
        Assert.StartsWith("TDIFF_LABEL Error encountered...|TDIFF_LABEL:ERROR::cleartool: Error:", shown.Single())
        Assert.Equal("True True", busy)
        Assert.False(Form.TimerMain.Enabled Or Form.FWorking.Visible)
    End Sub

    <Fact>
    Public Sub Utils_RemovesTheSelectedItemsOfAListView()
        Dim list As New ListView()
        list.CreateControl()
        list.Items.AddRange(New ListViewItem() {New ListViewItem("a"), New ListViewItem("b"), New ListViewItem("c")})
        ' The first and last items are selected, so removing one must not stop the other from
        ' being found.
        list.Items(0).Selected = True : list.Items(2).Selected = True
        ListBoxRemoveMultipleSelectedItems(list)
        Assert.Equal(New String() {"b"}, list.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray())
    End Sub

    <Fact>
    Public Sub Utils_RunAppOrBatchLetsABatchWithMuchOutputFinish()
        Dim batch As String = Path.Combine(Data, "batch")
        ' A megabyte of output is far more than an OS pipe buffer holds, so the .done file appears
        ' only if that output does not block the batch.
        IO.File.WriteAllText(batch, "#!/bin/sh" & vbLf & "head -c 1000000 /dev/zero" & vbLf & "touch '" & batch & ".done'" & vbLf)
        Shell("chmod +x " & batch, AppWinStyle.Hide, True)
        RunAppOrBatch(batch)
        Assert.True(File.Exists(batch & ".done"), "the batch ran to its end")
    End Sub

    <Fact>
    Public Sub Job11_BusyWindowShowsRunsAndHides()
        Dim busy As New frmBusy
        busy.Start("Working on it")
        Assert.True(busy.Visible And busy.BusyTimer.Enabled)
        Assert.Equal("Working on it|1", busy.lblMain.Text & "|" & busy.ProgressBar.Value)
        busy.SetMsg("Still working")
        Assert.Equal("Still working", busy.lblMain.Text)
        busy.butCancel.PerformClick()
        Assert.False(busy.Visible Or busy.BusyTimer.Enabled)
        Assert.Equal("Cancelling...please wait|0", busy.lblMain.Text & "|" & busy.ProgressBar.Value)
        Dim threads As New List(Of Integer)
        ' Records the thread of every change to the label text, so the test can later check that
        ' none came from the worker thread.
        AddHandler busy.lblMain.TextChanged, Sub() threads.Add(Threading.Thread.CurrentThread.ManagedThreadId)
        For Each round As String In New String() {"Threaded", "Again"}
            busy.TStart(round)
            ' Gives the worker time to advance the bar while the window is shown.
            Pump(300)
            Assert.True(busy.Visible)
            Assert.True(busy.ProgressBar.Value > 1, "the worker thread runs the bar")
            busy.TQuit()
            Pump(100)
            Assert.False(busy.Visible)
            ' The same two steps are run twice to check that the worker starts again after TQuit.
            Assert.True(busy.ProgressBar.Value <= 1, "the worker pauses while the form is hidden")
        Next
        Assert.Equal(Threading.Thread.CurrentThread.ManagedThreadId, threads.Distinct().Single())
        busy.Start("Again")
        busy.Quit()
        Assert.False(busy.Visible Or busy.BusyTimer.Enabled)
    End Sub
End Class
