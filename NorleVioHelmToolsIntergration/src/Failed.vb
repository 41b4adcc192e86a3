''' <summary>
''' End page shown when setup does not succeed. Like the completion page, it is terminal:
''' GetLastPage and GetNextPage both return Nothing, and HasLastPage and HasNextPage are both False.
''' The link opens a web page through the shell.
''' </summary>
Public Class Failed
    Implements SetupPage

    Sub New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        ' The address is passed to Process.Start, so the system's default browser opens it.
        Process.Start("http://www.addons.example")
    End Sub

    Public Event GoNext(ByVal Page As System.Windows.Forms.Form) Implements SetupPage.GoNext
    Public Function GetLastPage() As System.Windows.Forms.Form Implements SetupPage.GetLastPage
        Return Nothing
    End Function

    Public Function GetNextPage() As System.Windows.Forms.Form Implements SetupPage.GetNextPage
        Return Nothing
    End Function

    Public ReadOnly Property HasLastPage() As Boolean Implements SetupPage.HasLastPage
        Get
            ' Without a back page, the user cannot return from this page to an earlier step.
            Return False
        End Get
    End Property

    Public ReadOnly Property HasNextPage() As Boolean Implements SetupPage.HasNextPage
        Get
            ' No next page exists, which matches GetNextPage returning Nothing.
            Return False
        End Get
    End Property

    Private Sub Failed_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Label1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub
End Class
