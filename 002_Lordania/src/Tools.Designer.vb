<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Tools
    Inherits System.Windows.Forms.UserControl

    'UserControl 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意:  以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Tools))
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.ToolStripLab = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStr1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStrip1B = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip1A = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip10 = New System.Windows.Forms.ToolStrip()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolStr1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'LinkLabel4
        '
        Me.LinkLabel4.BackColor = System.Drawing.Color.White
        Me.LinkLabel4.Image = CType(resources.GetObject("LinkLabel4.Image"), System.Drawing.Image)
        Me.LinkLabel4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LinkLabel4.Location = New System.Drawing.Point(13, 79)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(76, 22)
        Me.LinkLabel4.TabIndex = 70
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "查找记录"
        Me.LinkLabel4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabel3
        '
        Me.LinkLabel3.BackColor = System.Drawing.Color.White
        Me.LinkLabel3.Image = CType(resources.GetObject("LinkLabel3.Image"), System.Drawing.Image)
        Me.LinkLabel3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LinkLabel3.Location = New System.Drawing.Point(13, 56)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(76, 22)
        Me.LinkLabel3.TabIndex = 69
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "删除记录"
        Me.LinkLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabel1
        '
        Me.LinkLabel1.BackColor = System.Drawing.Color.White
        Me.LinkLabel1.Image = CType(resources.GetObject("LinkLabel1.Image"), System.Drawing.Image)
        Me.LinkLabel1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LinkLabel1.Location = New System.Drawing.Point(13, 9)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(76, 22)
        Me.LinkLabel1.TabIndex = 62
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "新增记录"
        Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MenuStrip1
        '
        Me.MenuStrip1.AutoSize = False
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MenuStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(128, 128)
        Me.MenuStrip1.TabIndex = 12
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.BackColor = System.Drawing.Color.White
        Me.LinkLabel2.Image = CType(resources.GetObject("LinkLabel2.Image"), System.Drawing.Image)
        Me.LinkLabel2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LinkLabel2.Location = New System.Drawing.Point(13, 32)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(76, 22)
        Me.LinkLabel2.TabIndex = 68
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "修改记录"
        Me.LinkLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStripLab
        '
        Me.ToolStripLab.Image = CType(resources.GetObject("ToolStripLab.Image"), System.Drawing.Image)
        Me.ToolStripLab.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripLab.Name = "ToolStripLab"
        Me.ToolStripLab.Size = New System.Drawing.Size(93, 15)
        Me.ToolStripLab.Text = "常用工具　　"
        Me.ToolStripLab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStr1
        '
        Me.ToolStr1.AutoSize = False
        Me.ToolStr1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStr1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLab, Me.ToolStrip1B, Me.ToolStrip1A})
        Me.ToolStr1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStr1.Location = New System.Drawing.Point(8, 0)
        Me.ToolStr1.Name = "ToolStr1"
        Me.ToolStr1.Size = New System.Drawing.Size(131, 18)
        Me.ToolStr1.TabIndex = 99
        Me.ToolStr1.Text = "ToolStrip8"
        '
        'ToolStrip1B
        '
        Me.ToolStrip1B.AutoSize = False
        Me.ToolStrip1B.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip1B.Image = CType(resources.GetObject("ToolStrip1B.Image"), System.Drawing.Image)
        Me.ToolStrip1B.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip1B.Name = "ToolStrip1B"
        Me.ToolStrip1B.Size = New System.Drawing.Size(15, 15)
        Me.ToolStrip1B.Visible = False
        '
        'ToolStrip1A
        '
        Me.ToolStrip1A.AutoSize = False
        Me.ToolStrip1A.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip1A.Image = CType(resources.GetObject("ToolStrip1A.Image"), System.Drawing.Image)
        Me.ToolStrip1A.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip1A.Name = "ToolStrip1A"
        Me.ToolStrip1A.Size = New System.Drawing.Size(15, 15)
        '
        'ToolStrip10
        '
        Me.ToolStrip10.AutoSize = False
        Me.ToolStrip10.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip10.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.ToolStrip10.Location = New System.Drawing.Point(-5, -18)
        Me.ToolStrip10.Name = "ToolStrip10"
        Me.ToolStrip10.Size = New System.Drawing.Size(160, 194)
        Me.ToolStrip10.TabIndex = 101
        Me.ToolStrip10.Text = "ToolStrip10"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Controls.Add(Me.LinkLabel4)
        Me.Panel2.Controls.Add(Me.LinkLabel3)
        Me.Panel2.Controls.Add(Me.LinkLabel1)
        Me.Panel2.Controls.Add(Me.LinkLabel2)
        Me.Panel2.Location = New System.Drawing.Point(8, 9)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(111, 111)
        Me.Panel2.TabIndex = 99
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.MenuStrip1)
        Me.Panel1.Location = New System.Drawing.Point(10, 23)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(128, 128)
        Me.Panel1.TabIndex = 100
        '
        'Timer1
        '
        Me.Timer1.Interval = 10
        '
        'Tools
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ToolStr1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip10)
        Me.Name = "Tools"
        Me.Size = New System.Drawing.Size(157, 177)
        Me.ToolStr1.ResumeLayout(False)
        Me.ToolStr1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents ToolStripLab As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStr1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStrip1B As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip1A As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip10 As System.Windows.Forms.ToolStrip
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer

End Class
