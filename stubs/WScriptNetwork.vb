' Stand-in for Windows Script Host's WScript.Network object, which this machine does not have.
' CreateObject("WScript.Network") makes this class through its ProgId. Of the real object it has
' only SetDefaultPrinter, which makes the named printer CUPS's default (lpoptions -d).
<Runtime.InteropServices.ProgId("WScript.Network")>
Public Class WScriptNetwork
    Public Sub SetDefaultPrinter(ByVal name As String)
        Dim info As New ProcessStartInfo("lpoptions", "-d """ & name & """")
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        Using p As Process = Process.Start(info)
            p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            If p.ExitCode <> 0 Then Throw New ArgumentException("No printer named " & name)
        End Using
    End Sub
End Class
