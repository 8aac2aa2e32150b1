' Stand-in for the COM library MSScriptControl (Microsoft Script Control). ParityData only
' declares a field of ScriptControl and calls nothing on it, so the class is empty.
Namespace MSScriptControl
    Public Class ScriptControl
    End Class
End Namespace
