''' <summary>
''' Dialog that lists the theme folders to intergrate into. The caller fills ListBox1 and reads it
''' back when the dialog closes.
''' </summary>
Public Class Themes

    Private Page As InstallLocation

    Public Sub New(ByVal Page As InstallLocation)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Me.Page = Page
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The browser starts in the themes folder of the Helm directory the page names.
        Dim Dialog As New FolderBrowserDialog
        Dim Start As String = Page.HelmDir() & "Control Panel\interfaces\"
        If System.IO.Directory.Exists(Start) Then
            Dialog.SelectedPath = Start
        End If
        If Not Dialog.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then
            ListBox1.Items.Add(Dialog.SelectedPath)
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If ListBox1.SelectedIndex >= 0 Then
            ListBox1.Items.RemoveAt(ListBox1.SelectedIndex)
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

End Class
