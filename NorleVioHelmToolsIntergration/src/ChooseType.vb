''' <summary>
''' First wizard page, where the user picks how integration should run. It has no previous page.
''' Going forward stores the chosen mode in InstallData under the key "intergrate" and always opens
''' InstallLocation, passing this page as that page's Back target.
''' </summary>
Public Class ChooseType
    Implements SetupPage

    Sub New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Process.Start("http://www.vendor.example/?helmtools")
    End Sub

    Public Event GoNext(ByVal Page As System.Windows.Forms.Form) Implements SetupPage.GoNext
    Public Function GetLastPage() As System.Windows.Forms.Form Implements SetupPage.GetLastPage
        Return Nothing
    End Function

    Public Function GetNextPage() As System.Windows.Forms.Form Implements SetupPage.GetNextPage
        ' Each checked button writes its own value. If none of these three is checked, no
        ' "intergrate" value is written here.
        If RadioButton1.Checked Then InstallData.AddData("intergrate", "auto")
        If RadioButton2.Checked Then InstallData.AddData("intergrate", "custom")
        If RadioButton4.Checked Then InstallData.AddData("intergrate", "uninstall")
        ' The next page opens whichever mode was chosen; this page becomes its Back target.
        Return New InstallLocation(Me)

    End Function

    Public ReadOnly Property HasLastPage() As Boolean Implements SetupPage.HasLastPage
        Get
            ' This agrees with GetLastPage returning Nothing, since this is where the wizard
            ' starts.
            Return False
        End Get
    End Property

    Public ReadOnly Property HasNextPage() As Boolean Implements SetupPage.HasNextPage
        Get
            Return True
        End Get
    End Property

    Private Sub ChooseType_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Label2_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
End Class
