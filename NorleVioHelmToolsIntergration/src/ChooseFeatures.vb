''' <summary>
''' Wizard page that shows each integrator from InstallData's integrator list and records the user's
''' choice. On load it fills the list with every integrator and checks each one by default. When the
''' wizard asks for the next page, the checked items replace any earlier selection. If CheckSelected
''' then reports false, the wizard stays here; otherwise it moves on to a new RunSetupPage. The Back
''' target is whatever form was passed to the constructor.
''' </summary>
Public Class ChooseFeatures
    Implements SetupPage

    Public Sub New(ByVal LastPage As System.Windows.Forms.Form)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        Me.LastPage = LastPage

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Process.Start("http://www.vendor.example/?helmtools")
    End Sub

    Public Event GoNext(ByVal Page As System.Windows.Forms.Form) Implements SetupPage.GoNext
    Private LastPage As Object
    Public Function GetLastPage() As System.Windows.Forms.Form Implements SetupPage.GetLastPage
        Return LastPage
    End Function

    Public Function GetNextPage() As System.Windows.Forms.Form Implements SetupPage.GetNextPage
        ' Clearing first means items unchecked since an earlier visit do not stay selected.
        InstallData.Intergrators().ClearSelected()
        Dim Intergrator As Intergrator

        For Each Intergrator In FeatureList.CheckedItems
            InstallData.Intergrators().SetSelected(Intergrator)
        Next

        If Not InstallData.Intergrators().CheckSelected Then
            ' Returning this same form keeps the wizard on the page.
            Return Me
        Else
            Return New RunSetupPage
        End If
    End Function

    Public ReadOnly Property HasLastPage() As Boolean Implements SetupPage.HasLastPage
        Get
            Return True
        End Get
    End Property

    Public ReadOnly Property HasNextPage() As Boolean Implements SetupPage.HasNextPage
        Get
            Return True
        End Get
    End Property

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        ' Clearing stops a second load from adding every integrator twice.
        FeatureList.Items.Clear()

        Dim Intergrators As Intergrators = InstallData.Intergrators()

        Dim Intergrator As Intergrator

        For Each Intergrator In Intergrators.GetIntergrators
            ' The True argument adds each item already checked, so everything is selected by
            ' default.
            FeatureList.Items.Add(Intergrator, True)
        Next
    End Sub

End Class
