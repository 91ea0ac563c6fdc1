' Stand-in for fSxStKlmqHyEdGRUYu.m4bpguG5abU260W8Ln, the helper that hides the resource names
' that My.Resources asks for. It decodes nothing: it hands back the key it is given, as text, and
' the placeholder resources are stored under those keys.
Namespace fSxStKlmqHyEdGRUYu
    Friend NotInheritable Class m4bpguG5abU260W8Ln
        Friend Shared Function iAGT7PZUW(key As Integer) As String
            Return CStr(key)
        End Function
    End Class
End Namespace
