<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainMenu
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainMenu))
        Me.niSecurei2 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.cmMain = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.cmSettings = New System.Windows.Forms.ToolStripMenuItem
        Me.cmLiveUpdate = New System.Windows.Forms.ToolStripMenuItem
        Me.cmBetaUpdate = New System.Windows.Forms.ToolStripMenuItem
        Me.cmBrowser = New System.Windows.Forms.ToolStripMenuItem
        Me.cmOpen = New System.Windows.Forms.ToolStripMenuItem
        Me.cmClose = New System.Windows.Forms.ToolStripMenuItem
        Me.cmHide = New System.Windows.Forms.ToolStripMenuItem
        Me.cmShow = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.cmHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.cmAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.cmExit = New System.Windows.Forms.ToolStripMenuItem
        Me.cmCheckRank = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.mmHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mmAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.cmMain.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'niSecurei2
        '
        Me.niSecurei2.ContextMenuStrip = Me.cmMain
        Me.niSecurei2.Icon = CType(resources.GetObject("niSecurei2.Icon"), System.Drawing.Icon)
        Me.niSecurei2.Text = "Securei2"
        Me.niSecurei2.Visible = True
        '
        'cmMain
        '
        Me.cmMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmCheckRank, Me.OptionsToolStripMenuItem, Me.cmBrowser, Me.HelpToolStripMenuItem, Me.cmExit})
        Me.cmMain.Name = "cmMain"
        Me.cmMain.Size = New System.Drawing.Size(181, 136)
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmSettings, Me.cmLiveUpdate, Me.cmBetaUpdate})
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.OptionsToolStripMenuItem.Text = "Options"
        '
        'cmSettings
        '
        Me.cmSettings.Name = "cmSettings"
        Me.cmSettings.Size = New System.Drawing.Size(187, 22)
        Me.cmSettings.Text = "Settings"
        '
        'cmLiveUpdate
        '
        Me.cmLiveUpdate.Name = "cmLiveUpdate"
        Me.cmLiveUpdate.Size = New System.Drawing.Size(187, 22)
        Me.cmLiveUpdate.Text = "Update Rank Checker"
        '
        'cmBetaUpdate
        '
        Me.cmBetaUpdate.Name = "cmBetaUpdate"
        Me.cmBetaUpdate.Size = New System.Drawing.Size(187, 22)
        Me.cmBetaUpdate.Text = "Beta Update"
        Me.cmBetaUpdate.Visible = False
        '
        'cmBrowser
        '
        Me.cmBrowser.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmOpen, Me.cmClose, Me.cmHide, Me.cmShow})
        Me.cmBrowser.Name = "cmBrowser"
        Me.cmBrowser.Size = New System.Drawing.Size(180, 22)
        Me.cmBrowser.Text = "Browser"
        Me.cmBrowser.Visible = False
        '
        'cmOpen
        '
        Me.cmOpen.Name = "cmOpen"
        Me.cmOpen.Size = New System.Drawing.Size(103, 22)
        Me.cmOpen.Text = "Open"
        '
        'cmClose
        '
        Me.cmClose.Name = "cmClose"
        Me.cmClose.Size = New System.Drawing.Size(103, 22)
        Me.cmClose.Text = "Close"
        '
        'cmHide
        '
        Me.cmHide.Name = "cmHide"
        Me.cmHide.Size = New System.Drawing.Size(103, 22)
        Me.cmHide.Text = "Hide"
        '
        'cmShow
        '
        Me.cmShow.Name = "cmShow"
        Me.cmShow.Size = New System.Drawing.Size(103, 22)
        Me.cmShow.Text = "Show"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmHelp, Me.cmAbout})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'cmHelp
        '
        Me.cmHelp.Name = "cmHelp"
        Me.cmHelp.Size = New System.Drawing.Size(152, 22)
        Me.cmHelp.Text = "Open Help"
        '
        'cmAbout
        '
        Me.cmAbout.Name = "cmAbout"
        Me.cmAbout.Size = New System.Drawing.Size(152, 22)
        Me.cmAbout.Text = "About"
        '
        'cmExit
        '
        Me.cmExit.Name = "cmExit"
        Me.cmExit.Size = New System.Drawing.Size(180, 22)
        Me.cmExit.Text = "Exit"
        '
        'cmCheckRank
        '
        Me.cmCheckRank.Name = "cmCheckRank"
        Me.cmCheckRank.Size = New System.Drawing.Size(180, 22)
        Me.cmCheckRank.Text = "Start Rank Checking"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mmHelp})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(599, 24)
        Me.MenuStrip1.TabIndex = 2
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mmHelp
        '
        Me.mmHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mmAbout})
        Me.mmHelp.Name = "mmHelp"
        Me.mmHelp.Size = New System.Drawing.Size(44, 20)
        Me.mmHelp.Text = "Help"
        '
        'mmAbout
        '
        Me.mmAbout.Name = "mmAbout"
        Me.mmAbout.Size = New System.Drawing.Size(107, 22)
        Me.mmAbout.Text = "About"
        '
        'MainMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(599, 346)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "MainMenu"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Main Menu"
        Me.cmMain.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents niSecurei2 As System.Windows.Forms.NotifyIcon
    Friend WithEvents cmMain As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mmHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmLiveUpdate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmBrowser As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmHide As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmShow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmBetaUpdate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmCheckRank As System.Windows.Forms.ToolStripMenuItem
End Class
