' Stand-in for Windows' WScript.Network COM object, which VelbeFen makes with CreateObject("WScript.Network")
' to switch the default printer. It does not change this machine's printers; it says on standard error
' which printer it was asked to make the default.
Imports System.Runtime.InteropServices

<ProgId("WScript.Network")>
Public Class WScriptNetwork
    Public Sub SetDefaultPrinter(name As String)
        Console.Error.WriteLine("WScript.Network (stand-in): default printer set to " & name)
    End Sub
End Class
