<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LoadingMsgBox
    Inherits DALNONIXWin.SkinMain

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LoadingCircle1 = New DalnoNix.BSLoadingCircle.LoadingCircle()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'LoadingCircle1
        '
        Me.LoadingCircle1.Active = False
        Me.LoadingCircle1.Color = System.Drawing.Color.OrangeRed
        Me.LoadingCircle1.InnerCircleRadius = 5
        Me.LoadingCircle1.Location = New System.Drawing.Point(12, 12)
        Me.LoadingCircle1.Name = "LoadingCircle1"
        Me.LoadingCircle1.NumberSpoke = 12
        Me.LoadingCircle1.OuterCircleRadius = 11
        Me.LoadingCircle1.RotationSpeed = 100
        Me.LoadingCircle1.Size = New System.Drawing.Size(44, 42)
        Me.LoadingCircle1.SpokeThickness = 2
        Me.LoadingCircle1.StylePreset = DalnoNix.BSLoadingCircle.LoadingCircle.StylePresets.MacOSX
        Me.LoadingCircle1.TabIndex = 0
        Me.LoadingCircle1.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoEllipsis = True
        Me.Label1.Font = New System.Drawing.Font("微软雅黑", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Coral
        Me.Label1.Location = New System.Drawing.Point(62, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(169, 32)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "加载信息"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LoadingMsgBox
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(253, 67)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LoadingCircle1)
        Me.Name = "LoadingMsgBox"
        Me.Text = "LoadingMsgBox"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LoadingCircle1 As BSLoadingCircle.LoadingCircle
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
