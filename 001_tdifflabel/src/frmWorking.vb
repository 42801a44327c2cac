''' <summary>
''' Shows a status message while other work runs. Start sets the label and makes the form visible,
''' SetMsg changes the text while it stays shown, and Quit hides it without closing it, so one
''' instance can be reused.
''' </summary>
Public Class frmWorking
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

    Public Sub SetMsg(ByVal msg As String)
        lblMain.Text = msg
    End Sub

    Public Sub Start(ByVal msg As String)
        lblMain.Text = msg
        Me.Visible = True
    End Sub

    Public Sub Quit()
        Me.Visible = False
    End Sub

    Private Sub frmWorking_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

End Class
