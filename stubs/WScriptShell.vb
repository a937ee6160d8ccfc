' Stand-in for the COM object WScript.Shell, which does not exist here. CreateObject("WScript.Shell")
' finds this class by its ProgId. It holds only what the program reads: Environment(kind)(name),
' the value of the process's environment variable of that name.
<Global.System.Runtime.InteropServices.ProgId("WScript.Shell")> _
Public Class WScriptShell

    Public Function Environment(ByVal kind As String) As WScriptEnvironment
        Return New WScriptEnvironment()
    End Function
End Class

Public Class WScriptEnvironment

    Default Public ReadOnly Property Item(ByVal name As String) As String
        Get
            Return Global.System.Environment.GetEnvironmentVariable(name)
        End Get
    End Property
End Class
