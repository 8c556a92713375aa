''' <summary>
''' A module stand-in (stubs/module.py) on a port beside the program under test, for as long as
''' the object lives.
''' </summary>
Public Class StandIn
    Implements IDisposable

    Private ReadOnly process As Process

    Public Sub New(ByVal port As String, ByVal model As String, ByVal version As String, ByVal role As String, ByVal serial As String)
        Dim script As String = IO.Path.Combine(frmMain.GetAppPath(), "..", "..", "..", "..", "stubs", "module.py")
        Dim info As New ProcessStartInfo("python3", String.Join(" ", script, port, model, version, role, serial, "--dir", frmMain.GetAppPath()))
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        process = Process.Start(info)
        ' The stand-in prints one line once its port is linked and registered.
        process.StandardOutput.ReadLine()
    End Sub

    ''' <summary>Stops (True) or continues (False) the stand-in, so that it answers nothing.</summary>
    Public Sub Pause(ByVal paused As Boolean)
        Signal(If(paused, "STOP", "CONT"))
    End Sub

    Private Sub Signal(ByVal name As String)
        Process.Start("kill", "-" & name & " " & process.Id).WaitForExit()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Signal("CONT")
        Signal("TERM")
        process.WaitForExit()
    End Sub
End Class
