' Stand-in for the handheld device that the player runs on, which these machines lack: it
' switches no display and no power, but prints the state it was asked for.
Public Class PocketPC
    Public Shared Sub Display(ByVal nr As Integer, ByVal ein As Boolean)
        System.Console.WriteLine("Device: display " & nr & If(ein, " on", " off"))
    End Sub

    Public Shared Sub PowerOff()
        System.Console.WriteLine("Device: power off")
    End Sub
End Class
