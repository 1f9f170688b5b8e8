<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Options
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Authority = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Animation_Show = New System.Windows.Forms.Timer(Me.components)
        Me.Animation_Hide = New System.Windows.Forms.Timer(Me.components)
        Me.LAN_Test = New System.Windows.Forms.CheckBox()
        Me.LAN_Test2 = New System.Windows.Forms.CheckBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.btn_Reset = New System.Windows.Forms.Button()
        Me.ID_Selector_A = New System.Windows.Forms.RadioButton()
        Me.ID_Selector_B = New System.Windows.Forms.RadioButton()
        Me.tb_Password = New System.Windows.Forms.TextBox()
        Me.lbl_Passwd = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Authority
        '
        Me.Authority.AutoSize = True
        Me.Authority.Location = New System.Drawing.Point(12, 9)
        Me.Authority.Name = "Authority"
        Me.Authority.Size = New System.Drawing.Size(68, 13)
        Me.Authority.TabIndex = 1
        Me.Authority.Text = "Client Details"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 109)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(268, 49)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Show \ Hide"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(185, 19)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(77, 23)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "Close"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(92, 19)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(87, 23)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Hide Options"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(6, 19)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(82, 23)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Show Options"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Animation_Show
        '
        '
        'Animation_Hide
        '
        '
        'LAN_Test
        '
        Me.LAN_Test.AutoSize = True
        Me.LAN_Test.Location = New System.Drawing.Point(20, 169)
        Me.LAN_Test.Name = "LAN_Test"
        Me.LAN_Test.Size = New System.Drawing.Size(153, 17)
        Me.LAN_Test.TabIndex = 3
        Me.LAN_Test.Text = "Test for Internet on Startup"
        Me.LAN_Test.UseVisualStyleBackColor = True
        '
        'LAN_Test2
        '
        Me.LAN_Test2.AutoSize = True
        Me.LAN_Test2.Location = New System.Drawing.Point(41, 192)
        Me.LAN_Test2.Name = "LAN_Test2"
        Me.LAN_Test2.Size = New System.Drawing.Size(197, 17)
        Me.LAN_Test2.TabIndex = 4
        Me.LAN_Test2.Text = "Shutdown if Internet is Not Available"
        Me.LAN_Test2.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(20, 274)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(93, 25)
        Me.Button4.TabIndex = 6
        Me.Button4.Text = "Save"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'btn_Reset
        '
        Me.btn_Reset.Location = New System.Drawing.Point(119, 274)
        Me.btn_Reset.Name = "btn_Reset"
        Me.btn_Reset.Size = New System.Drawing.Size(91, 25)
        Me.btn_Reset.TabIndex = 7
        Me.btn_Reset.Text = "Reset"
        Me.btn_Reset.UseVisualStyleBackColor = True
        '
        'ID_Selector_A
        '
        Me.ID_Selector_A.AutoSize = True
        Me.ID_Selector_A.Location = New System.Drawing.Point(18, 215)
        Me.ID_Selector_A.Name = "ID_Selector_A"
        Me.ID_Selector_A.Size = New System.Drawing.Size(110, 17)
        Me.ID_Selector_A.TabIndex = 8
        Me.ID_Selector_A.TabStop = True
        Me.ID_Selector_A.Text = "Use System Login"
        Me.ID_Selector_A.UseVisualStyleBackColor = True
        '
        'ID_Selector_B
        '
        Me.ID_Selector_B.AutoSize = True
        Me.ID_Selector_B.Location = New System.Drawing.Point(134, 215)
        Me.ID_Selector_B.Name = "ID_Selector_B"
        Me.ID_Selector_B.Size = New System.Drawing.Size(136, 17)
        Me.ID_Selector_B.TabIndex = 9
        Me.ID_Selector_B.TabStop = True
        Me.ID_Selector_B.Text = "Use Default Credentials"
        Me.ID_Selector_B.UseVisualStyleBackColor = True
        '
        'tb_Password
        '
        Me.tb_Password.Location = New System.Drawing.Point(91, 238)
        Me.tb_Password.Name = "tb_Password"
        Me.tb_Password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.tb_Password.Size = New System.Drawing.Size(183, 20)
        Me.tb_Password.TabIndex = 10
        '
        'lbl_Passwd
        '
        Me.lbl_Passwd.AutoSize = True
        Me.lbl_Passwd.Location = New System.Drawing.Point(17, 241)
        Me.lbl_Passwd.Name = "lbl_Passwd"
        Me.lbl_Passwd.Size = New System.Drawing.Size(67, 13)
        Me.lbl_Passwd.TabIndex = 11
        Me.lbl_Passwd.Text = "Default Pass"
        '
        'Options
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(294, 308)
        Me.Controls.Add(Me.lbl_Passwd)
        Me.Controls.Add(Me.tb_Password)
        Me.Controls.Add(Me.ID_Selector_B)
        Me.Controls.Add(Me.ID_Selector_A)
        Me.Controls.Add(Me.btn_Reset)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.LAN_Test2)
        Me.Controls.Add(Me.LAN_Test)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Authority)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Options"
        Me.Text = "Options"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Authority As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Animation_Show As System.Windows.Forms.Timer
    Friend WithEvents Animation_Hide As System.Windows.Forms.Timer
    Friend WithEvents LAN_Test As System.Windows.Forms.CheckBox
    Friend WithEvents LAN_Test2 As System.Windows.Forms.CheckBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents btn_Reset As System.Windows.Forms.Button
    Friend WithEvents ID_Selector_A As System.Windows.Forms.RadioButton
    Friend WithEvents ID_Selector_B As System.Windows.Forms.RadioButton
    Friend WithEvents tb_Password As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Passwd As System.Windows.Forms.Label
End Class
