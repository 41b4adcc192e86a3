''' <summary>
''' Wizard page that runs the chosen integration on a background thread and shows its progress. A
''' timer tick starts StartSetup, which reads the intergrate choice and calls Install or UnInstall
''' on InstallData.Intergrators. It passes the Helm Control Panel path and the selected locations,
''' and records the result in ItWorked. Output lines are marshalled to the list box. When the thread
''' ends, the page raises GoNext, and GetNextPage uses ItWorked to choose Complete or Failed.
''' </summary>
Public Class RunSetupPage
    Inherits System.Windows.Forms.Form
    Implements SetupPage

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        System.Diagnostics.Process.Start("http://tools.example")
    End Sub

#Region " SetupPage "
    Public Event GoNext(ByVal Page As System.Windows.Forms.Form) Implements SetupPage.GoNext
    Public Function GetLastPage() As System.Windows.Forms.Form Implements SetupPage.GetLastPage
        Return Nothing
    End Function

    Private ItWorked As Boolean = False
    Public Function GetNextPage() As System.Windows.Forms.Form Implements SetupPage.GetNextPage
        If Me.ItWorked Then
            Return New Complete()
        Else : Return New Failed()
        End If
    End Function

    ''' <summary>
    ''' No back or next step is offered; the page moves on by itself through GoNext.
    ''' </summary>
    Public ReadOnly Property HasLastPage() As Boolean Implements SetupPage.HasLastPage
        Get
            Return False
        End Get
    End Property
    Public ReadOnly Property HasNextPage() As Boolean Implements SetupPage.HasNextPage
        Get
            Return False
        End Get
    End Property
#End Region

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Stopping the timer first makes the tick run setup only once.
        Timer1.Stop()
        Dim Thread As New System.Threading.Thread(AddressOf StartSetup)
        Thread.Start()
        ' Pumping messages here lets Output's Invoke calls from the setup thread complete while
        ' this handler waits; a plain Join would block them.
        While Thread.IsAlive
            Application.DoEvents()
        End While
        System.Threading.Thread.Sleep(2500)
        RaiseEvent GoNext(Me)
    End Sub

    Private Sub Output(ByVal Text As String)
        ' Module output arrives on the setup thread, and the list belongs to the page's thread.
        If Me.InvokeRequired Then
            Me.Invoke(New Intergrators.OutputTextEventHandler(AddressOf Output), Text)
            Return
        End If
        ListBox1.Items.Add(Text)
        ' Selecting the newest item keeps the list scrolled to the latest line.
        ListBox1.SelectedIndex = ListBox1.Items.Count - 1
        Application.DoEvents()
    End Sub

    Private Sub StartSetup()
        AddHandler InstallData.Intergrators.OutputText, AddressOf Output
        Dim Choice As String = InstallData.GetData("intergrate")
        If Choice = "auto" Then
            InstallData.Intergrators.AddAll()
            Me.ItWorked = InstallData.Intergrators.Install(InstallData.GetData("helmpath") & "Control Panel\", InstallData.Locs)
        ElseIf Choice = "custom" Then
            Me.ItWorked = InstallData.Intergrators.Install(InstallData.GetData("helmpath") & "Control Panel\", InstallData.Locs)
        ElseIf Choice = "uninstall" Then
            Me.ItWorked = InstallData.Intergrators.UnInstall(InstallData.GetData("helmpath") & "Control Panel\", InstallData.Locs)
        ElseIf Choice = "man" Then

        End If
        ' Detaching stops this page from receiving output after its run ends.
        RemoveHandler InstallData.Intergrators.OutputText, AddressOf Output
    End Sub
End Class
