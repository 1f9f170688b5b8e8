<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Init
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
        Me.components = New System.ComponentModel.Container
        Me.Init_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.txt_INIT = New System.Windows.Forms.TextBox
        Me.Process_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'Init_Timer
        '
        Me.Init_Timer.Interval = 1000
        '
        'txt_INIT
        '
        Me.txt_INIT.BackColor = System.Drawing.Color.Black
        Me.txt_INIT.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_INIT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txt_INIT.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txt_INIT.Location = New System.Drawing.Point(0, 0)
        Me.txt_INIT.Multiline = True
        Me.txt_INIT.Name = "txt_INIT"
        Me.txt_INIT.Size = New System.Drawing.Size(341, 266)
        Me.txt_INIT.TabIndex = 0
        '
        'Process_Timer
        '
        '
        'Init
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(341, 266)
        Me.Controls.Add(Me.txt_INIT)
        Me.Font = New System.Drawing.Font("DejaVu Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Init"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Init"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Init_Timer As System.Windows.Forms.Timer
    Friend WithEvents txt_INIT As System.Windows.Forms.TextBox
    Friend WithEvents Process_Timer As System.Windows.Forms.Timer

End Class
