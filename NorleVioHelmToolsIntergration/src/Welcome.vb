''' <summary>
''' First page of the wizard. Nothing comes before it, and Next leads to ChooseType.
''' </summary>
Public Class Welcome
    Implements SetupPage

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Public Event GoNext(ByVal Page As System.Windows.Forms.Form) Implements SetupPage.GoNext

    Public Function GetLastPage() As System.Windows.Forms.Form Implements SetupPage.GetLastPage
        Return Nothing
    End Function

    Public Function GetNextPage() As System.Windows.Forms.Form Implements SetupPage.GetNextPage
        Return New ChooseType()
    End Function

    Public ReadOnly Property HasLastPage() As Boolean Implements SetupPage.HasLastPage
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property HasNextPage() As Boolean Implements SetupPage.HasNextPage
        Get
            Return True
        End Get
    End Property

End Class
