' Stand-in for the Windows Script Host shell object that TabDebug creates with
' CreateObject("WScript.Shell") and releases without calling anything on it. No COM here: a class
' of the program under that ProgId, which VB's CreateObject under Mono finds by its ProgId attribute.
' Compiled into the program.
<System.Runtime.InteropServices.ProgId("WScript.Shell")>
Public Class WScriptShell
End Class
