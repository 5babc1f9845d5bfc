' Stand-in for the Windows shell's COM object "shell.application", which this machine lacks.
' CreateObject("shell.application") finds this class by its ProgId. open records the document or
' address it is asked to open instead of handing it to a browser or an editor.
<System.Runtime.InteropServices.ProgId("shell.application")>
Public Class ShellApplication
    Public Shared Opened As New System.Collections.Generic.List(Of String)

    Public Sub open(ByVal target As Object)
        Opened.Add(CStr(target))
    End Sub
End Class
