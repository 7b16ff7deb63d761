<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EmployeeEdit
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EmployeeEdit))
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Address = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Explain = New System.Windows.Forms.TextBox()
        Me.MovePhone = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.IDCard = New System.Windows.Forms.TextBox()
        Me.Address2 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Phone = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Sex = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.EmployeeName = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Address2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(18, 135)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 12)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "说明："
        '
        'Address
        '
        Me.Address.Location = New System.Drawing.Point(64, 101)
        Me.Address.Name = "Address"
        Me.Address.Size = New System.Drawing.Size(270, 21)
        Me.Address.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(18, 106)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 12)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "地址："
        '
        'Explain
        '
        Me.Explain.Location = New System.Drawing.Point(64, 128)
        Me.Explain.Name = "Explain"
        Me.Explain.Size = New System.Drawing.Size(270, 21)
        Me.Explain.TabIndex = 11
        '
        'MovePhone
        '
        Me.MovePhone.Location = New System.Drawing.Point(231, 46)
        Me.MovePhone.Name = "MovePhone"
        Me.MovePhone.Size = New System.Drawing.Size(103, 21)
        Me.MovePhone.TabIndex = 13
        '
        'Button2
        '
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(279, 195)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(72, 23)
        Me.Button2.TabIndex = 8
        Me.Button2.Text = "保存(&S)"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(192, 50)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(41, 12)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "手机："
        '
        'IDCard
        '
        Me.IDCard.Location = New System.Drawing.Point(64, 74)
        Me.IDCard.Name = "IDCard"
        Me.IDCard.Size = New System.Drawing.Size(270, 21)
        Me.IDCard.TabIndex = 7
        '
        'Address2
        '
        Me.Address2.Controls.Add(Me.MovePhone)
        Me.Address2.Controls.Add(Me.Label7)
        Me.Address2.Controls.Add(Me.Explain)
        Me.Address2.Controls.Add(Me.Label6)
        Me.Address2.Controls.Add(Me.Address)
        Me.Address2.Controls.Add(Me.Label5)
        Me.Address2.Controls.Add(Me.IDCard)
        Me.Address2.Controls.Add(Me.Label4)
        Me.Address2.Controls.Add(Me.Phone)
        Me.Address2.Controls.Add(Me.Label3)
        Me.Address2.Controls.Add(Me.Sex)
        Me.Address2.Controls.Add(Me.Label2)
        Me.Address2.Controls.Add(Me.EmployeeName)
        Me.Address2.Controls.Add(Me.Label1)
        Me.Address2.Location = New System.Drawing.Point(12, 12)
        Me.Address2.Name = "Address2"
        Me.Address2.Size = New System.Drawing.Size(347, 161)
        Me.Address2.TabIndex = 7
        Me.Address2.TabStop = False
        Me.Address2.Text = "员工信息"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(17, 77)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 12)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "身份证："
        '
        'Phone
        '
        Me.Phone.Location = New System.Drawing.Point(64, 47)
        Me.Phone.Name = "Phone"
        Me.Phone.Size = New System.Drawing.Size(115, 21)
        Me.Phone.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(17, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 12)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "电话："
        '
        'Sex
        '
        Me.Sex.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Sex.FormattingEnabled = True
        Me.Sex.Items.AddRange(New Object() {"男", "女"})
        Me.Sex.Location = New System.Drawing.Point(231, 20)
        Me.Sex.Name = "Sex"
        Me.Sex.Size = New System.Drawing.Size(103, 20)
        Me.Sex.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(192, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "性别："
        '
        'EmployeeName
        '
        Me.EmployeeName.Location = New System.Drawing.Point(64, 20)
        Me.EmployeeName.Name = "EmployeeName"
        Me.EmployeeName.Size = New System.Drawing.Size(115, 21)
        Me.EmployeeName.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "姓名："
        '
        'EmployeeEdit
        '
        Me.AcceptButton = Me.Button2
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(371, 230)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Address2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EmployeeEdit"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "员工信息添加／修改"
        Me.TopMost = True
        Me.Address2.ResumeLayout(False)
        Me.Address2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Address As System.Windows.Forms.TextBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Explain As System.Windows.Forms.TextBox
    Public WithEvents MovePhone As System.Windows.Forms.TextBox
    Public WithEvents Button2 As System.Windows.Forms.Button
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents IDCard As System.Windows.Forms.TextBox
    Public WithEvents Address2 As System.Windows.Forms.GroupBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Phone As System.Windows.Forms.TextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Sex As System.Windows.Forms.ComboBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents EmployeeName As System.Windows.Forms.TextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
End Class
