' Stand-in for YYSettings, which hides the font family of BSButtonIcoAndTxtAndIco's text. It
' decodes nothing: it hands back the key it is given, and a family that is not installed falls
' back to the machine's default font.
Friend Module HiddenSettings
    Friend Function YYSettings(key As String) As String
        Return key
    End Function
End Module
