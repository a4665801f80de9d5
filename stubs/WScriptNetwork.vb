' Stand-in for the Windows Script Host COM object "WScript.Network" (CreateObject("WScript.Network")
' in frmAstrolog.TrybPracy.vb and Proced.Sabians.vb). Mono's CreateObject finds this class by its
' ProgId, so the calls stay as they are. Only the member the code calls is here: SetDefaultPrinter
' makes the named CUPS queue the user's default printer (lpoptions -d), which PrinterSettings then
' reads.
Namespace WScript
    <System.Runtime.InteropServices.ProgId("WScript.Network")>
    Public Class Network
        Public Sub SetDefaultPrinter(ByVal printer As String)
            Dim p As Process = Process.Start(New ProcessStartInfo("lpoptions", "-d """ & printer & """") With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
            Dim blad As String = p.StandardError.ReadToEnd()
            p.WaitForExit()
            If p.ExitCode <> 0 Then Throw New ArgumentException(blad, "printer")
        End Sub
    End Class
End Namespace
