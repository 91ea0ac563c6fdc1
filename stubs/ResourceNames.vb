' Stand-in for ResourceNames, the helper that hides the resource names that My.Resources asks
' for. It decodes nothing: it hands back the key it is given, as text, and the placeholder
' resources are stored under those keys.
Friend NotInheritable Class ResourceNames
    Friend Shared Function Lookup(key As Integer) As String
        Return CStr(key)
    End Function
End Class
