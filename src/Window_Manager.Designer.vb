<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Window_Manager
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Window_Manager))
        Me.MenuSystem = New System.Windows.Forms.MenuStrip()
        Me.ApplicationsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NetworkingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoginToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SystemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreditsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LockToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaxToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StartMenuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseCEKDesktopToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RunProgramToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DesktopToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DesktopOneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DesktopTwoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DesktopThreeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DesktopFourToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BackgroundToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BlushToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BritneySpearsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BugzToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DiazToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FishToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelloKitty1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelloKitty2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelloKitty3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IronMaidenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IronJawedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OSRToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SkullToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SoSheWillBeLovedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SwimmerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UberSoldierToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.USAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VistaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExistingAppTimer = New System.Windows.Forms.Timer(Me.components)
        Me.TwitterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TwitterAuthToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSystem.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuSystem
        '
        Me.MenuSystem.Font = New System.Drawing.Font("DejaVu Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuSystem.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ApplicationsToolStripMenuItem, Me.SystemToolStripMenuItem, Me.DesktopToolStripMenuItem, Me.BackgroundToolStripMenuItem})
        Me.MenuSystem.Location = New System.Drawing.Point(0, 0)
        Me.MenuSystem.Name = "MenuSystem"
        Me.MenuSystem.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MenuSystem.Size = New System.Drawing.Size(640, 24)
        Me.MenuSystem.TabIndex = 1
        Me.MenuSystem.Text = "Menu"
        '
        'ApplicationsToolStripMenuItem
        '
        Me.ApplicationsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NetworkingToolStripMenuItem, Me.TwitterToolStripMenuItem})
        Me.ApplicationsToolStripMenuItem.Name = "ApplicationsToolStripMenuItem"
        Me.ApplicationsToolStripMenuItem.Size = New System.Drawing.Size(87, 20)
        Me.ApplicationsToolStripMenuItem.Text = "Applications"
        '
        'NetworkingToolStripMenuItem
        '
        Me.NetworkingToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LoginToolStripMenuItem})
        Me.NetworkingToolStripMenuItem.Name = "NetworkingToolStripMenuItem"
        Me.NetworkingToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.NetworkingToolStripMenuItem.Text = "Settings"
        '
        'LoginToolStripMenuItem
        '
        Me.LoginToolStripMenuItem.Name = "LoginToolStripMenuItem"
        Me.LoginToolStripMenuItem.Size = New System.Drawing.Size(111, 22)
        Me.LoginToolStripMenuItem.Text = "Login"
        '
        'SystemToolStripMenuItem
        '
        Me.SystemToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CreditsToolStripMenuItem, Me.ExitToolStripMenuItem, Me.LockToolStripMenuItem, Me.MaxToolStripMenuItem, Me.StartMenuToolStripMenuItem, Me.CloseCEKDesktopToolStripMenuItem, Me.RunProgramToolStripMenuItem})
        Me.SystemToolStripMenuItem.Name = "SystemToolStripMenuItem"
        Me.SystemToolStripMenuItem.Size = New System.Drawing.Size(62, 20)
        Me.SystemToolStripMenuItem.Text = "System"
        '
        'CreditsToolStripMenuItem
        '
        Me.CreditsToolStripMenuItem.Name = "CreditsToolStripMenuItem"
        Me.CreditsToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.CreditsToolStripMenuItem.Text = "Credits"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.ExitToolStripMenuItem.Text = "Restore Windows and Logoff"
        '
        'LockToolStripMenuItem
        '
        Me.LockToolStripMenuItem.Name = "LockToolStripMenuItem"
        Me.LockToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.LockToolStripMenuItem.Text = "Lock"
        '
        'MaxToolStripMenuItem
        '
        Me.MaxToolStripMenuItem.Name = "MaxToolStripMenuItem"
        Me.MaxToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.MaxToolStripMenuItem.Text = "Max"
        '
        'StartMenuToolStripMenuItem
        '
        Me.StartMenuToolStripMenuItem.Name = "StartMenuToolStripMenuItem"
        Me.StartMenuToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.StartMenuToolStripMenuItem.Text = "Start Menu"
        '
        'CloseCEKDesktopToolStripMenuItem
        '
        Me.CloseCEKDesktopToolStripMenuItem.Name = "CloseCEKDesktopToolStripMenuItem"
        Me.CloseCEKDesktopToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.CloseCEKDesktopToolStripMenuItem.Text = "Close CEK Desktop"
        '
        'RunProgramToolStripMenuItem
        '
        Me.RunProgramToolStripMenuItem.Name = "RunProgramToolStripMenuItem"
        Me.RunProgramToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.RunProgramToolStripMenuItem.Text = "Run Program..."
        '
        'DesktopToolStripMenuItem
        '
        Me.DesktopToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DesktopOneToolStripMenuItem, Me.DesktopTwoToolStripMenuItem, Me.DesktopThreeToolStripMenuItem, Me.DesktopFourToolStripMenuItem})
        Me.DesktopToolStripMenuItem.Name = "DesktopToolStripMenuItem"
        Me.DesktopToolStripMenuItem.Size = New System.Drawing.Size(65, 20)
        Me.DesktopToolStripMenuItem.Text = "Desktop"
        '
        'DesktopOneToolStripMenuItem
        '
        Me.DesktopOneToolStripMenuItem.Name = "DesktopOneToolStripMenuItem"
        Me.DesktopOneToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.DesktopOneToolStripMenuItem.Text = "Desktop One"
        '
        'DesktopTwoToolStripMenuItem
        '
        Me.DesktopTwoToolStripMenuItem.Name = "DesktopTwoToolStripMenuItem"
        Me.DesktopTwoToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.DesktopTwoToolStripMenuItem.Text = "Desktop Two"
        '
        'DesktopThreeToolStripMenuItem
        '
        Me.DesktopThreeToolStripMenuItem.Name = "DesktopThreeToolStripMenuItem"
        Me.DesktopThreeToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.DesktopThreeToolStripMenuItem.Text = "Desktop Three"
        '
        'DesktopFourToolStripMenuItem
        '
        Me.DesktopFourToolStripMenuItem.Name = "DesktopFourToolStripMenuItem"
        Me.DesktopFourToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.DesktopFourToolStripMenuItem.Text = "Desktop Four"
        '
        'BackgroundToolStripMenuItem
        '
        Me.BackgroundToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BlushToolStripMenuItem, Me.BritneySpearsToolStripMenuItem, Me.BugzToolStripMenuItem, Me.DiazToolStripMenuItem, Me.FishToolStripMenuItem, Me.HelloKitty1ToolStripMenuItem, Me.HelloKitty2ToolStripMenuItem, Me.HelloKitty3ToolStripMenuItem, Me.IronMaidenToolStripMenuItem, Me.IronJawedToolStripMenuItem, Me.MarioToolStripMenuItem, Me.OSRToolStripMenuItem, Me.SkullToolStripMenuItem, Me.SoSheWillBeLovedToolStripMenuItem, Me.SwimmerToolStripMenuItem, Me.UberSoldierToolStripMenuItem, Me.USAToolStripMenuItem, Me.VistaToolStripMenuItem})
        Me.BackgroundToolStripMenuItem.Name = "BackgroundToolStripMenuItem"
        Me.BackgroundToolStripMenuItem.Size = New System.Drawing.Size(93, 20)
        Me.BackgroundToolStripMenuItem.Text = "Backgrounds"
        '
        'BlushToolStripMenuItem
        '
        Me.BlushToolStripMenuItem.Name = "BlushToolStripMenuItem"
        Me.BlushToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.BlushToolStripMenuItem.Text = "Blush"
        '
        'BritneySpearsToolStripMenuItem
        '
        Me.BritneySpearsToolStripMenuItem.Name = "BritneySpearsToolStripMenuItem"
        Me.BritneySpearsToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.BritneySpearsToolStripMenuItem.Text = "Britney Spears"
        '
        'BugzToolStripMenuItem
        '
        Me.BugzToolStripMenuItem.Name = "BugzToolStripMenuItem"
        Me.BugzToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.BugzToolStripMenuItem.Text = "Bugz"
        '
        'DiazToolStripMenuItem
        '
        Me.DiazToolStripMenuItem.Name = "DiazToolStripMenuItem"
        Me.DiazToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.DiazToolStripMenuItem.Text = "Diaz"
        '
        'FishToolStripMenuItem
        '
        Me.FishToolStripMenuItem.Name = "FishToolStripMenuItem"
        Me.FishToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.FishToolStripMenuItem.Text = "Fish"
        '
        'HelloKitty1ToolStripMenuItem
        '
        Me.HelloKitty1ToolStripMenuItem.Name = "HelloKitty1ToolStripMenuItem"
        Me.HelloKitty1ToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.HelloKitty1ToolStripMenuItem.Text = "Hello Kitty 1"
        '
        'HelloKitty2ToolStripMenuItem
        '
        Me.HelloKitty2ToolStripMenuItem.Name = "HelloKitty2ToolStripMenuItem"
        Me.HelloKitty2ToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.HelloKitty2ToolStripMenuItem.Text = "Hello Kitty 2"
        '
        'HelloKitty3ToolStripMenuItem
        '
        Me.HelloKitty3ToolStripMenuItem.Name = "HelloKitty3ToolStripMenuItem"
        Me.HelloKitty3ToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.HelloKitty3ToolStripMenuItem.Text = "Hello Kitty 3"
        '
        'IronMaidenToolStripMenuItem
        '
        Me.IronMaidenToolStripMenuItem.Name = "IronMaidenToolStripMenuItem"
        Me.IronMaidenToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.IronMaidenToolStripMenuItem.Text = "Iron Maiden"
        '
        'IronJawedToolStripMenuItem
        '
        Me.IronJawedToolStripMenuItem.Name = "IronJawedToolStripMenuItem"
        Me.IronJawedToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.IronJawedToolStripMenuItem.Text = "Iron Jawed Angels"
        '
        'MarioToolStripMenuItem
        '
        Me.MarioToolStripMenuItem.Name = "MarioToolStripMenuItem"
        Me.MarioToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.MarioToolStripMenuItem.Text = "Mario"
        '
        'OSRToolStripMenuItem
        '
        Me.OSRToolStripMenuItem.Name = "OSRToolStripMenuItem"
        Me.OSRToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.OSRToolStripMenuItem.Text = "OSR"
        '
        'SkullToolStripMenuItem
        '
        Me.SkullToolStripMenuItem.Name = "SkullToolStripMenuItem"
        Me.SkullToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.SkullToolStripMenuItem.Text = "Skull"
        '
        'SoSheWillBeLovedToolStripMenuItem
        '
        Me.SoSheWillBeLovedToolStripMenuItem.Name = "SoSheWillBeLovedToolStripMenuItem"
        Me.SoSheWillBeLovedToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.SoSheWillBeLovedToolStripMenuItem.Text = "So She Will Be Loved"
        '
        'SwimmerToolStripMenuItem
        '
        Me.SwimmerToolStripMenuItem.Name = "SwimmerToolStripMenuItem"
        Me.SwimmerToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.SwimmerToolStripMenuItem.Text = "Swimmer"
        '
        'UberSoldierToolStripMenuItem
        '
        Me.UberSoldierToolStripMenuItem.Name = "UberSoldierToolStripMenuItem"
        Me.UberSoldierToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.UberSoldierToolStripMenuItem.Text = "Uber Soldier"
        '
        'USAToolStripMenuItem
        '
        Me.USAToolStripMenuItem.Name = "USAToolStripMenuItem"
        Me.USAToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.USAToolStripMenuItem.Text = "USA"
        '
        'VistaToolStripMenuItem
        '
        Me.VistaToolStripMenuItem.Name = "VistaToolStripMenuItem"
        Me.VistaToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.VistaToolStripMenuItem.Text = "Vista"
        '
        'ExistingAppTimer
        '
        Me.ExistingAppTimer.Interval = 1000
        '
        'TwitterToolStripMenuItem
        '
        Me.TwitterToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TwitterAuthToolStripMenuItem})
        Me.TwitterToolStripMenuItem.Name = "TwitterToolStripMenuItem"
        Me.TwitterToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.TwitterToolStripMenuItem.Text = "Twitter"
        '
        'TwitterAuthToolStripMenuItem
        '
        Me.TwitterAuthToolStripMenuItem.Name = "TwitterAuthToolStripMenuItem"
        Me.TwitterAuthToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.TwitterAuthToolStripMenuItem.Text = "Twitter Auth"
        '
        'Window_Manager
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BackgroundImage = My.Resources.asmith_Simple_butterfly_wallpaper
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(640, 480)
        Me.Controls.Add(Me.MenuSystem)
        Me.Font = New System.Drawing.Font("DejaVu Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuSystem
        Me.MaximizeBox = False
        Me.Name = "Window_Manager"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Window_Manager"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuSystem.ResumeLayout(False)
        Me.MenuSystem.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuSystem As System.Windows.Forms.MenuStrip
    Friend WithEvents ApplicationsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SystemToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DesktopToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DesktopOneToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DesktopTwoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DesktopThreeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DesktopFourToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NetworkingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreditsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BackgroundToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BlushToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BritneySpearsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BugzToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DiazToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FishToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelloKitty1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelloKitty2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelloKitty3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IronMaidenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IronJawedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MarioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OSRToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SkullToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SoSheWillBeLovedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SwimmerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UberSoldierToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents USAToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VistaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoginToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LockToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaxToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StartMenuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseCEKDesktopToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RunProgramToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExistingAppTimer As System.Windows.Forms.Timer
    Friend WithEvents TwitterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TwitterAuthToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
