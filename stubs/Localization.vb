' Stand-in for Localization, which hides the font family of BSPanel's text. It decodes nothing:
' GetStr1118 hands back its own key, "1118", and a family that is not installed falls back to the
' machine's default font.
Friend Module Localization
    Friend ReadOnly Property GetStr1118 As String
        Get
            Return "1118"
        End Get
    End Property
End Module
