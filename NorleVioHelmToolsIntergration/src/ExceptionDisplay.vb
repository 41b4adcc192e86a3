''' <summary>
''' Dialog that shows the full text of an exception raised while intergrating, until OK closes it.
''' </summary>
Public Class ExceptionDisplay

    Public Sub New(ByVal Ex As Exception)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        TextBox1.Text = Ex.ToString
    End Sub

End Class
