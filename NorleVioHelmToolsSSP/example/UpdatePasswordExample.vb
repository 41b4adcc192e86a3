' Calls the password changer as Helm's ssp_password.asp page does, and prints its result.
' Usage: mono UpdatePasswordExample.exe <Helm user> <Helm password> <domain id> <new password>
Module UpdatePasswordExample

    Sub Main(ByVal Args() As String)
        Dim Changer As New NorleVio.HelmTools.SSP.ControlPanel
        Console.WriteLine(Changer.UpdatePassword(Args(0), Args(1), CInt(Args(2)), Args(3)))
    End Sub

End Module
