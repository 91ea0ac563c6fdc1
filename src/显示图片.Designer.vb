<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 显示图片
    Inherits DalnoNix.DALNONIXWin.SkinMain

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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(显示图片))
        Me.MyPanel1 = New System.Windows.Forms.Panel()
        Me.BsImgAutoButton3 = New DalnoNix.BSButtonImgAuto(Me.components)
        Me.BsImgAutoButton2 = New DalnoNix.BSButtonImgAuto(Me.components)
        Me.BsImgAutoButton1 = New DalnoNix.BSButtonImgAuto(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BsImgAutoButton4 = New DalnoNix.BSButtonImgAuto(Me.components)
        Me.MyPanel2 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.BsImgAutoButton11 = New DalnoNix.BSButtonImgAuto(Me.components)
        Me.BsImgAutoButton10 = New DalnoNix.BSButtonImgAuto(Me.components)
        Me.BsImgAutoButton9 = New DalnoNix.BSButtonImgAuto(Me.components)
        Me.BsImgAutoButton8 = New DalnoNix.BSButtonImgAuto(Me.components)
        Me.BsImgAutoButton7 = New DalnoNix.BSButtonImgAuto(Me.components)
        Me.BsImgAutoButton6 = New DalnoNix.BSButtonImgAuto(Me.components)
        Me.BsImgAutoButton5 = New DalnoNix.BSButtonImgAuto(Me.components)
        Me.MyPanel3 = New System.Windows.Forms.Panel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.MyPanel1.SuspendLayout()
        Me.MyPanel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MyPanel1
        '
        Me.MyPanel1.Controls.Add(Me.BsImgAutoButton3)
        Me.MyPanel1.Controls.Add(Me.BsImgAutoButton2)
        Me.MyPanel1.Controls.Add(Me.BsImgAutoButton1)
        Me.MyPanel1.Controls.Add(Me.Label1)
        Me.MyPanel1.Controls.Add(Me.BsImgAutoButton4)
        Me.MyPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.MyPanel1.Location = New System.Drawing.Point(2, 2)
        Me.MyPanel1.Name = "MyPanel1"
        Me.MyPanel1.Size = New System.Drawing.Size(900, 42)
        Me.MyPanel1.TabIndex = 0
        '
        'BsImgAutoButton3
        '
        Me.BsImgAutoButton3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BsImgAutoButton3.BSIcoImageLeft = Global.DalnoNix.My.Resources.Resources._260_collapse_12rollover2
        Me.BsImgAutoButton3.BSIcoSizeLeft = New System.Drawing.Size(12, 12)
        Me.BsImgAutoButton3.BSIsJiaoDian = False
        Me.BsImgAutoButton3.BSOffset = New System.Drawing.Point(0, 0)
        Me.BsImgAutoButton3.BSpacity = 0.8R
        Me.BsImgAutoButton3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BsImgAutoButton3.HeightLightBolorColor = System.Drawing.Color.Transparent
        Me.BsImgAutoButton3.Location = New System.Drawing.Point(807, 3)
        Me.BsImgAutoButton3.Name = "BsImgAutoButton3"
        Me.BsImgAutoButton3.Size = New System.Drawing.Size(30, 30)
        Me.BsImgAutoButton3.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.BsImgAutoButton3, "最小化")
        '
        'BsImgAutoButton2
        '
        Me.BsImgAutoButton2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BsImgAutoButton2.BSIcoImageLeft = Global.DalnoNix.My.Resources.Resources._261_expand_12rollover2
        Me.BsImgAutoButton2.BSIcoSizeLeft = New System.Drawing.Size(12, 12)
        Me.BsImgAutoButton2.BSIsJiaoDian = False
        Me.BsImgAutoButton2.BSOffset = New System.Drawing.Point(0, 0)
        Me.BsImgAutoButton2.BSpacity = 0.8R
        Me.BsImgAutoButton2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BsImgAutoButton2.HeightLightBolorColor = System.Drawing.Color.Transparent
        Me.BsImgAutoButton2.Location = New System.Drawing.Point(837, 3)
        Me.BsImgAutoButton2.Name = "BsImgAutoButton2"
        Me.BsImgAutoButton2.Size = New System.Drawing.Size(30, 30)
        Me.BsImgAutoButton2.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.BsImgAutoButton2, "最大化")
        '
        'BsImgAutoButton1
        '
        Me.BsImgAutoButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BsImgAutoButton1.BSIcoImageLeft = Global.DalnoNix.My.Resources.Resources._259_close_12rollover2
        Me.BsImgAutoButton1.BSIcoSizeLeft = New System.Drawing.Size(12, 12)
        Me.BsImgAutoButton1.BSIsJiaoDian = False
        Me.BsImgAutoButton1.BSOffset = New System.Drawing.Point(0, 0)
        Me.BsImgAutoButton1.BSpacity = 0.8R
        Me.BsImgAutoButton1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BsImgAutoButton1.HeightLightBolorColor = System.Drawing.Color.Transparent
        Me.BsImgAutoButton1.Location = New System.Drawing.Point(867, 3)
        Me.BsImgAutoButton1.Name = "BsImgAutoButton1"
        Me.BsImgAutoButton1.Size = New System.Drawing.Size(30, 30)
        Me.BsImgAutoButton1.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.BsImgAutoButton1, "关闭")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(39, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(167, 17)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "new Bitmap(240,200)"
        '
        'BsImgAutoButton4
        '
        Me.BsImgAutoButton4.BSIcoImageLeft = Global.DalnoNix.My.Resources.Resources.u1715
        Me.BsImgAutoButton4.BSIcoSizeLeft = New System.Drawing.Size(20, 20)
        Me.BsImgAutoButton4.BSIsJiaoDian = False
        Me.BsImgAutoButton4.BSOffset = New System.Drawing.Point(0, 0)
        Me.BsImgAutoButton4.BSpacity = 0.8R
        Me.BsImgAutoButton4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BsImgAutoButton4.HeightLightBolorColor = System.Drawing.Color.Transparent
        Me.BsImgAutoButton4.Location = New System.Drawing.Point(3, 3)
        Me.BsImgAutoButton4.Name = "BsImgAutoButton4"
        Me.BsImgAutoButton4.Size = New System.Drawing.Size(30, 30)
        Me.BsImgAutoButton4.TabIndex = 3
        '
        'MyPanel2
        '
        Me.MyPanel2.Controls.Add(Me.TableLayoutPanel1)
        Me.MyPanel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.MyPanel2.Location = New System.Drawing.Point(2, 644)
        Me.MyPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.MyPanel2.Name = "MyPanel2"
        Me.MyPanel2.Size = New System.Drawing.Size(900, 56)
        Me.MyPanel2.TabIndex = 1
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 400.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(900, 56)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.BsImgAutoButton11)
        Me.Panel1.Controls.Add(Me.BsImgAutoButton10)
        Me.Panel1.Controls.Add(Me.BsImgAutoButton9)
        Me.Panel1.Controls.Add(Me.BsImgAutoButton8)
        Me.Panel1.Controls.Add(Me.BsImgAutoButton7)
        Me.Panel1.Controls.Add(Me.BsImgAutoButton6)
        Me.Panel1.Controls.Add(Me.BsImgAutoButton5)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(250, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(400, 56)
        Me.Panel1.TabIndex = 0
        '
        'BsImgAutoButton11
        '
        Me.BsImgAutoButton11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BsImgAutoButton11.BSIcoImageLeft = Global.DalnoNix.My.Resources.Resources.expand_alt_fill
        Me.BsImgAutoButton11.BSIcoSizeLeft = New System.Drawing.Size(30, 30)
        Me.BsImgAutoButton11.BSIsJiaoDian = False
        Me.BsImgAutoButton11.BSOffset = New System.Drawing.Point(0, 0)
        Me.BsImgAutoButton11.BSpacity = 0.8R
        Me.BsImgAutoButton11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BsImgAutoButton11.HeightLightBolorColor = System.Drawing.Color.Transparent
        Me.BsImgAutoButton11.Location = New System.Drawing.Point(8, 9)
        Me.BsImgAutoButton11.Name = "BsImgAutoButton11"
        Me.BsImgAutoButton11.Size = New System.Drawing.Size(40, 40)
        Me.BsImgAutoButton11.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.BsImgAutoButton11, "适配")
        '
        'BsImgAutoButton10
        '
        Me.BsImgAutoButton10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BsImgAutoButton10.BSIcoImageLeft = Global.DalnoNix.My.Resources.Resources.保存
        Me.BsImgAutoButton10.BSIcoSizeLeft = New System.Drawing.Size(45, 45)
        Me.BsImgAutoButton10.BSIsJiaoDian = False
        Me.BsImgAutoButton10.BSOffset = New System.Drawing.Point(0, 0)
        Me.BsImgAutoButton10.BSpacity = 0.8R
        Me.BsImgAutoButton10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BsImgAutoButton10.HeightLightBolorColor = System.Drawing.Color.Transparent
        Me.BsImgAutoButton10.Location = New System.Drawing.Point(350, 9)
        Me.BsImgAutoButton10.Name = "BsImgAutoButton10"
        Me.BsImgAutoButton10.Size = New System.Drawing.Size(40, 40)
        Me.BsImgAutoButton10.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.BsImgAutoButton10, "保存")
        '
        'BsImgAutoButton9
        '
        Me.BsImgAutoButton9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BsImgAutoButton9.BSIcoImageLeft = Global.DalnoNix.My.Resources.Resources.print
        Me.BsImgAutoButton9.BSIcoSizeLeft = New System.Drawing.Size(30, 30)
        Me.BsImgAutoButton9.BSIsJiaoDian = False
        Me.BsImgAutoButton9.BSOffset = New System.Drawing.Point(0, 0)
        Me.BsImgAutoButton9.BSpacity = 0.8R
        Me.BsImgAutoButton9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BsImgAutoButton9.HeightLightBolorColor = System.Drawing.Color.Transparent
        Me.BsImgAutoButton9.Location = New System.Drawing.Point(293, 9)
        Me.BsImgAutoButton9.Name = "BsImgAutoButton9"
        Me.BsImgAutoButton9.Size = New System.Drawing.Size(40, 40)
        Me.BsImgAutoButton9.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.BsImgAutoButton9, "打印")
        '
        'BsImgAutoButton8
        '
        Me.BsImgAutoButton8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BsImgAutoButton8.BSIcoImageLeft = Global.DalnoNix.My.Resources.Resources.undo2
        Me.BsImgAutoButton8.BSIcoSizeLeft = New System.Drawing.Size(30, 30)
        Me.BsImgAutoButton8.BSIsJiaoDian = False
        Me.BsImgAutoButton8.BSOffset = New System.Drawing.Point(0, 0)
        Me.BsImgAutoButton8.BSpacity = 0.8R
        Me.BsImgAutoButton8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BsImgAutoButton8.HeightLightBolorColor = System.Drawing.Color.Transparent
        Me.BsImgAutoButton8.Location = New System.Drawing.Point(236, 9)
        Me.BsImgAutoButton8.Name = "BsImgAutoButton8"
        Me.BsImgAutoButton8.Size = New System.Drawing.Size(40, 40)
        Me.BsImgAutoButton8.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.BsImgAutoButton8, "右旋")
        '
        'BsImgAutoButton7
        '
        Me.BsImgAutoButton7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BsImgAutoButton7.BSIcoImageLeft = Global.DalnoNix.My.Resources.Resources.undo1
        Me.BsImgAutoButton7.BSIcoSizeLeft = New System.Drawing.Size(30, 30)
        Me.BsImgAutoButton7.BSIsJiaoDian = False
        Me.BsImgAutoButton7.BSOffset = New System.Drawing.Point(0, 0)
        Me.BsImgAutoButton7.BSpacity = 0.8R
        Me.BsImgAutoButton7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BsImgAutoButton7.HeightLightBolorColor = System.Drawing.Color.Transparent
        Me.BsImgAutoButton7.Location = New System.Drawing.Point(179, 9)
        Me.BsImgAutoButton7.Name = "BsImgAutoButton7"
        Me.BsImgAutoButton7.Size = New System.Drawing.Size(40, 40)
        Me.BsImgAutoButton7.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.BsImgAutoButton7, "左旋")
        '
        'BsImgAutoButton6
        '
        Me.BsImgAutoButton6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BsImgAutoButton6.BSIcoImageLeft = Global.DalnoNix.My.Resources.Resources.search_minus
        Me.BsImgAutoButton6.BSIcoSizeLeft = New System.Drawing.Size(30, 30)
        Me.BsImgAutoButton6.BSIsJiaoDian = False
        Me.BsImgAutoButton6.BSOffset = New System.Drawing.Point(0, 0)
        Me.BsImgAutoButton6.BSpacity = 0.8R
        Me.BsImgAutoButton6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BsImgAutoButton6.HeightLightBolorColor = System.Drawing.Color.Transparent
        Me.BsImgAutoButton6.Location = New System.Drawing.Point(122, 9)
        Me.BsImgAutoButton6.Name = "BsImgAutoButton6"
        Me.BsImgAutoButton6.Size = New System.Drawing.Size(40, 40)
        Me.BsImgAutoButton6.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.BsImgAutoButton6, "缩小")
        '
        'BsImgAutoButton5
        '
        Me.BsImgAutoButton5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BsImgAutoButton5.BSIcoImageLeft = Global.DalnoNix.My.Resources.Resources.search_plus
        Me.BsImgAutoButton5.BSIcoSizeLeft = New System.Drawing.Size(30, 30)
        Me.BsImgAutoButton5.BSIsJiaoDian = False
        Me.BsImgAutoButton5.BSOffset = New System.Drawing.Point(0, 0)
        Me.BsImgAutoButton5.BSpacity = 0.8R
        Me.BsImgAutoButton5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BsImgAutoButton5.HeightLightBolorColor = System.Drawing.Color.Transparent
        Me.BsImgAutoButton5.Location = New System.Drawing.Point(65, 9)
        Me.BsImgAutoButton5.Name = "BsImgAutoButton5"
        Me.BsImgAutoButton5.Size = New System.Drawing.Size(40, 40)
        Me.BsImgAutoButton5.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.BsImgAutoButton5, "放大")
        '
        'MyPanel3
        '
        Me.MyPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyPanel3.Location = New System.Drawing.Point(2, 44)
        Me.MyPanel3.Name = "MyPanel3"
        Me.MyPanel3.Size = New System.Drawing.Size(900, 600)
        Me.MyPanel3.TabIndex = 2
        '
        'SaveFileDialog
        '
        '
        'PrintDocument1
        '
        '
        '显示图片
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BSSkinSize = True
        Me.ClientSize = New System.Drawing.Size(904, 702)
        Me.Controls.Add(Me.MyPanel3)
        Me.Controls.Add(Me.MyPanel2)
        Me.Controls.Add(Me.MyPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(300, 200)
        Me.Name = "显示图片"
        Me.Padding = New System.Windows.Forms.Padding(2)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "显示图片"
        Me.MyPanel1.ResumeLayout(False)
        Me.MyPanel1.PerformLayout()
        Me.MyPanel2.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MyPanel1 As System.Windows.Forms.Panel
    Friend WithEvents MyPanel2 As System.Windows.Forms.Panel
    Friend WithEvents MyPanel3 As System.Windows.Forms.Panel
    Friend WithEvents BsImgAutoButton1 As DalnoNix.BSButtonImgAuto
    Friend WithEvents BsImgAutoButton3 As DalnoNix.BSButtonImgAuto
    Friend WithEvents BsImgAutoButton2 As DalnoNix.BSButtonImgAuto
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents BsImgAutoButton4 As DalnoNix.BSButtonImgAuto
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents BsImgAutoButton5 As DalnoNix.BSButtonImgAuto
    Friend WithEvents BsImgAutoButton6 As DalnoNix.BSButtonImgAuto
    Friend WithEvents BsImgAutoButton10 As DalnoNix.BSButtonImgAuto
    Friend WithEvents BsImgAutoButton9 As DalnoNix.BSButtonImgAuto
    Friend WithEvents BsImgAutoButton8 As DalnoNix.BSButtonImgAuto
    Friend WithEvents BsImgAutoButton7 As DalnoNix.BSButtonImgAuto
    Friend WithEvents BsImgAutoButton11 As DalnoNix.BSButtonImgAuto
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
End Class
