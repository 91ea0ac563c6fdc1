''' <summary>
''' Information dialog: DBoxERR's layout, texts and 好的 button, which closes with OK, under the
''' DialogBoxOK icon.
''' </summary>
Public Class DBoxOK
    Inherits DBoxERR

    Sub New(Optional name As String = "信息", Optional txt As String = "操作成功!")
        MyBase.New(name, txt)
    End Sub

    Protected Overrides ReadOnly Property BSIcon As Bitmap
        Get
            Return My.Resources.Resources.DialogBoxOK
        End Get
    End Property
End Class
