<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.LorlevoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MyNotifyIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ValToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ControlPanelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BrowserToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MiseÀJourToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DémarrerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.LogoutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QuitterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GlobalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProxyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OuvrirChatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RecoveryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutLorlevoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'LorlevoToolStripMenuItem
        '
        Me.LorlevoToolStripMenuItem.AccessibleDescription = Nothing
        Me.LorlevoToolStripMenuItem.AccessibleName = Nothing
        Me.LorlevoToolStripMenuItem.AccessibleRole = System.Windows.Forms.AccessibleRole.TitleBar
        resources.ApplyResources(Me.LorlevoToolStripMenuItem, "LorlevoToolStripMenuItem")
        Me.LorlevoToolStripMenuItem.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.LorlevoToolStripMenuItem.BackgroundImage = Nothing
        Me.LorlevoToolStripMenuItem.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.LorlevoToolStripMenuItem.Image = My.Resources.Resources.DrakIconMini
        Me.LorlevoToolStripMenuItem.Name = "LorlevoToolStripMenuItem"
        Me.LorlevoToolStripMenuItem.ShortcutKeyDisplayString = Nothing
        '
        'MyNotifyIcon
        '
        resources.ApplyResources(Me.MyNotifyIcon, "MyNotifyIcon")
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.AccessibleDescription = Nothing
        Me.ContextMenuStrip1.AccessibleName = Nothing
        resources.ApplyResources(Me.ContextMenuStrip1, "ContextMenuStrip1")
        Me.ContextMenuStrip1.BackgroundImage = Nothing
        Me.ContextMenuStrip1.Font = Nothing
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LorlevoToolStripMenuItem, Me.ToolStripSeparator3, Me.ValToolStripMenuItem, Me.ToolStripSeparator2, Me.ControlPanelToolStripMenuItem, Me.BrowserToolStripMenuItem, Me.OuvrirChatToolStripMenuItem, Me.MiseÀJourToolStripMenuItem, Me.DémarrerToolStripMenuItem, Me.ToolStripSeparator1, Me.GlobalToolStripMenuItem, Me.ProxyToolStripMenuItem, Me.RecoveryToolStripMenuItem, Me.AboutLorlevoToolStripMenuItem, Me.LogoutToolStripMenuItem, Me.QuitterToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.AccessibleDescription = Nothing
        Me.ToolStripSeparator3.AccessibleName = Nothing
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'ValToolStripMenuItem
        '
        Me.ValToolStripMenuItem.AccessibleDescription = Nothing
        Me.ValToolStripMenuItem.AccessibleName = Nothing
        resources.ApplyResources(Me.ValToolStripMenuItem, "ValToolStripMenuItem")
        Me.ValToolStripMenuItem.BackgroundImage = Nothing
        Me.ValToolStripMenuItem.Name = "ValToolStripMenuItem"
        Me.ValToolStripMenuItem.ShortcutKeyDisplayString = Nothing
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.AccessibleDescription = Nothing
        Me.ToolStripSeparator2.AccessibleName = Nothing
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'ControlPanelToolStripMenuItem
        '
        Me.ControlPanelToolStripMenuItem.AccessibleDescription = Nothing
        Me.ControlPanelToolStripMenuItem.AccessibleName = Nothing
        resources.ApplyResources(Me.ControlPanelToolStripMenuItem, "ControlPanelToolStripMenuItem")
        Me.ControlPanelToolStripMenuItem.BackgroundImage = Nothing
        Me.ControlPanelToolStripMenuItem.Name = "ControlPanelToolStripMenuItem"
        Me.ControlPanelToolStripMenuItem.ShortcutKeyDisplayString = Nothing
        '
        'BrowserToolStripMenuItem
        '
        Me.BrowserToolStripMenuItem.AccessibleDescription = Nothing
        Me.BrowserToolStripMenuItem.AccessibleName = Nothing
        resources.ApplyResources(Me.BrowserToolStripMenuItem, "BrowserToolStripMenuItem")
        Me.BrowserToolStripMenuItem.BackgroundImage = Nothing
        Me.BrowserToolStripMenuItem.Image = My.Resources.Resources.DrakFirefoxMini
        Me.BrowserToolStripMenuItem.Name = "BrowserToolStripMenuItem"
        Me.BrowserToolStripMenuItem.ShortcutKeyDisplayString = Nothing
        '
        'MiseÀJourToolStripMenuItem
        '
        Me.MiseÀJourToolStripMenuItem.AccessibleDescription = Nothing
        Me.MiseÀJourToolStripMenuItem.AccessibleName = Nothing
        resources.ApplyResources(Me.MiseÀJourToolStripMenuItem, "MiseÀJourToolStripMenuItem")
        Me.MiseÀJourToolStripMenuItem.BackgroundImage = Nothing
        Me.MiseÀJourToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.MiseÀJourToolStripMenuItem.Image = My.Resources.Resources.DrakMajMini
        Me.MiseÀJourToolStripMenuItem.Name = "MiseÀJourToolStripMenuItem"
        Me.MiseÀJourToolStripMenuItem.ShortcutKeyDisplayString = Nothing
        '
        'DémarrerToolStripMenuItem
        '
        Me.DémarrerToolStripMenuItem.AccessibleDescription = Nothing
        Me.DémarrerToolStripMenuItem.AccessibleName = Nothing
        resources.ApplyResources(Me.DémarrerToolStripMenuItem, "DémarrerToolStripMenuItem")
        Me.DémarrerToolStripMenuItem.BackgroundImage = Nothing
        Me.DémarrerToolStripMenuItem.Name = "DémarrerToolStripMenuItem"
        Me.DémarrerToolStripMenuItem.ShortcutKeyDisplayString = Nothing
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.AccessibleDescription = Nothing
        Me.ToolStripSeparator1.AccessibleName = Nothing
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'LogoutToolStripMenuItem
        '
        Me.LogoutToolStripMenuItem.AccessibleDescription = Nothing
        Me.LogoutToolStripMenuItem.AccessibleName = Nothing
        resources.ApplyResources(Me.LogoutToolStripMenuItem, "LogoutToolStripMenuItem")
        Me.LogoutToolStripMenuItem.BackgroundImage = Nothing
        Me.LogoutToolStripMenuItem.Name = "LogoutToolStripMenuItem"
        Me.LogoutToolStripMenuItem.ShortcutKeyDisplayString = Nothing
        '
        'QuitterToolStripMenuItem
        '
        Me.QuitterToolStripMenuItem.AccessibleDescription = Nothing
        Me.QuitterToolStripMenuItem.AccessibleName = Nothing
        resources.ApplyResources(Me.QuitterToolStripMenuItem, "QuitterToolStripMenuItem")
        Me.QuitterToolStripMenuItem.BackgroundImage = Nothing
        Me.QuitterToolStripMenuItem.Name = "QuitterToolStripMenuItem"
        Me.QuitterToolStripMenuItem.ShortcutKeyDisplayString = Nothing
        '
        'GlobalToolStripMenuItem
        '
        Me.GlobalToolStripMenuItem.AccessibleDescription = Nothing
        Me.GlobalToolStripMenuItem.AccessibleName = Nothing
        resources.ApplyResources(Me.GlobalToolStripMenuItem, "GlobalToolStripMenuItem")
        Me.GlobalToolStripMenuItem.BackgroundImage = Nothing
        Me.GlobalToolStripMenuItem.Name = "GlobalToolStripMenuItem"
        Me.GlobalToolStripMenuItem.ShortcutKeyDisplayString = Nothing
        '
        'ProxyToolStripMenuItem
        '
        Me.ProxyToolStripMenuItem.AccessibleDescription = Nothing
        Me.ProxyToolStripMenuItem.AccessibleName = Nothing
        resources.ApplyResources(Me.ProxyToolStripMenuItem, "ProxyToolStripMenuItem")
        Me.ProxyToolStripMenuItem.BackgroundImage = Nothing
        Me.ProxyToolStripMenuItem.Name = "ProxyToolStripMenuItem"
        Me.ProxyToolStripMenuItem.ShortcutKeyDisplayString = Nothing
        '
        'OuvrirChatToolStripMenuItem
        '
        Me.OuvrirChatToolStripMenuItem.AccessibleDescription = Nothing
        Me.OuvrirChatToolStripMenuItem.AccessibleName = Nothing
        resources.ApplyResources(Me.OuvrirChatToolStripMenuItem, "OuvrirChatToolStripMenuItem")
        Me.OuvrirChatToolStripMenuItem.BackgroundImage = Nothing
        Me.OuvrirChatToolStripMenuItem.Image = My.Resources.Resources.drkmiranda
        Me.OuvrirChatToolStripMenuItem.Name = "OuvrirChatToolStripMenuItem"
        Me.OuvrirChatToolStripMenuItem.ShortcutKeyDisplayString = Nothing
        '
        'RecoveryToolStripMenuItem
        '
        resources.ApplyResources(Me.RecoveryToolStripMenuItem, "RecoveryToolStripMenuItem")
        Me.RecoveryToolStripMenuItem.Name = "RecoveryToolStripMenuItem"
        '
        'AboutLorlevoToolStripMenuItem
        '
        resources.ApplyResources(Me.AboutLorlevoToolStripMenuItem, "AboutLorlevoToolStripMenuItem")
        Me.AboutLorlevoToolStripMenuItem.Name = "AboutLorlevoToolStripMenuItem"
        '
        'Main
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
        Me.BackgroundImage = Nothing
        Me.CausesValidation = False
        Me.ControlBox = False
        Me.DoubleBuffered = True
        Me.Font = Nothing
        Me.Name = "Main"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MyNotifyIcon As System.Windows.Forms.NotifyIcon
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents QuitterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MiseÀJourToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ProxyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DémarrerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ValToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LogoutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GlobalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LorlevoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ControlPanelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BrowserToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OuvrirChatToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RecoveryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutLorlevoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
