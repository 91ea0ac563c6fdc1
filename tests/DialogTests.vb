Imports DalnoNix.BS.CG.WindowUI

Public Class DialogTests
    <Fact>
    Sub ErrAcknowledgeClosesWithOK()
        Dim d As New DBoxERR("错误", "消息")
        WhenOpen(Of DBoxERR)(Sub(f) f.BsButton1.PerformClick())
        Assert.Equal(DialogResult.OK, d.ShowDialog())
    End Sub
End Class
