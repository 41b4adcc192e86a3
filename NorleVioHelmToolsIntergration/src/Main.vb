' A wizard window that shows one page form at a time over PagePanel, with a back button (Button1)
' and a next/finish button (Button3). Every page is cast to SetupPage, which supplies the next and
' previous pages and can raise GoNext to advance the wizard itself.
Imports System.ComponentModel
Imports System.Drawing.Printing

Public Class Main

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private CurrentPage As Form
    ' One delegate for GoNext, so RemoveHandler finds the handler that AddHandler added.
    Private GoNextHandler As SetupPage.GoNextEventHandler = AddressOf GoNext


    Private Sub Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ChangePage(New Welcome)
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
    End Sub

    ''' <summary>
    ''' Embeds NewPage as a child control on PagePanel's bounds and then sets the buttons from it.
    ''' Back is enabled only when the page has a last page. When there is no next page, a
    ''' RunSetupPage disables Button3, and any other page turns it into Finish. The GoNext handler
    ''' moves from the old page to the new one, so only the page on screen can advance the wizard.
    ''' </summary>
    Public Sub ChangePage(ByVal NewPage As Form)
        NewPage.TopLevel = False
        NewPage.Visible = True
        NewPage.Size = PagePanel.Size
        NewPage.Location = PagePanel.Location
        Me.SuspendLayout()
        If Not CurrentPage Is Nothing Then
            Me.Controls.Remove(CurrentPage)
            RemoveHandler CType(CurrentPage, SetupPage).GoNext, GoNextHandler
            ' The old page is kept only if it is shown again or the new page can go back to it.
            If Not CurrentPage Is NewPage AndAlso Not CurrentPage Is CType(NewPage, SetupPage).GetLastPage Then CurrentPage.Dispose()
        End If
        Me.Controls.Add(NewPage)
        Dim ws As SetupPage = NewPage
        Button1.Enabled = ws.HasLastPage
        Button3.Enabled = True
        If Not ws.HasNextPage Then
            If TypeOf NewPage Is RunSetupPage Then
                Button3.Enabled = False
            Else
                Button3.Text = "Finish"
            End If
        Else
            Button3.Text = "Next"
        End If
        AddHandler ws.GoNext, GoNextHandler
        Me.ResumeLayout()
        NewPage.Show()
        CurrentPage = NewPage
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' End stops the process at once, so Finish skips the exit question in OnClosing.
        If Button3.Text = "Finish" Then
            End
        End If
        GoNext()
    End Sub


    Public Sub GoNext()
        Dim ws As SetupPage = CurrentPage
        ChangePage(ws.GetNextPage())
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim ws As SetupPage = CurrentPage
        ChangePage(ws.GetLastPage)
    End Sub

    ''' <summary>
    ''' Answering No cancels the close and keeps the wizard open.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As CancelEventArgs)
        If MsgBox("Are you sure you want to exit?", MsgBoxStyle.YesNo, "Intergrate Into Helm") = MsgBoxResult.Yes Then
            e.Cancel = False
        Else
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Draws a gray rule two pixels above the bottom of Panel2 or Panel3, across its full width.
    ''' </summary>
    Private Sub Panels_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel2.Paint, Panel3.Paint
        Dim con As Control = sender
        Using LinePen As New Pen(Color.FromArgb(128, 128, 128))
            e.Graphics.DrawLine(LinePen, 0, con.Height - 2, con.Width, con.Height - 2)
        End Using
    End Sub
End Class
