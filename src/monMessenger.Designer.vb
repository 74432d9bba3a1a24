<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class monMessenger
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(monMessenger))
        Me.WBmessenger = New System.Windows.Forms.WebBrowser
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.StatutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EnLigneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FiltréToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RestreintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AbsentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrefsMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.soundMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.NotifsMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.ConnexionAutoMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.LancerMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.ChangerDutilisateurToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OuvrirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.QuitterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.monNotifyIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.testConn = New System.Windows.Forms.Timer(Me.components)
        Me.testSock = New System.Windows.Forms.Timer(Me.components)
        Me.maNavigationBack = New System.Windows.Forms.ToolStripButton
        Me.maNavigationNext = New System.Windows.Forms.ToolStripButton
        Me.maNavigation = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.maNavigationHome = New System.Windows.Forms.ToolStripButton
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.maNavigation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.maNavigation.SuspendLayout()
        Me.SuspendLayout()
        '
        'WBmessenger
        '
        Me.WBmessenger.AllowWebBrowserDrop = False
        Me.WBmessenger.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WBmessenger.IsWebBrowserContextMenuEnabled = False
        Me.WBmessenger.Location = New System.Drawing.Point(0, 0)
        Me.WBmessenger.MinimumSize = New System.Drawing.Size(440, 440)
        Me.WBmessenger.Name = "WBmessenger"
        Me.WBmessenger.ScriptErrorsSuppressed = True
        Me.WBmessenger.ScrollBarsEnabled = False
        Me.WBmessenger.Size = New System.Drawing.Size(440, 661)
        Me.WBmessenger.TabIndex = 0
        Me.WBmessenger.WebBrowserShortcutsEnabled = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatutToolStripMenuItem, Me.PrefsMenu, Me.ChangerDutilisateurToolStripMenuItem, Me.OuvrirToolStripMenuItem, Me.ToolStripMenuItem1, Me.QuitterToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(185, 120)
        '
        'StatutToolStripMenuItem
        '
        Me.StatutToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EnLigneToolStripMenuItem, Me.FiltréToolStripMenuItem, Me.RestreintToolStripMenuItem, Me.AbsentToolStripMenuItem})
        Me.StatutToolStripMenuItem.Enabled = False
        Me.StatutToolStripMenuItem.Name = "StatutToolStripMenuItem"
        Me.StatutToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.StatutToolStripMenuItem.Text = "Statut"
        '
        'EnLigneToolStripMenuItem
        '
        Me.EnLigneToolStripMenuItem.Image = My.Resources.Resources.online
        Me.EnLigneToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.EnLigneToolStripMenuItem.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.EnLigneToolStripMenuItem.Name = "EnLigneToolStripMenuItem"
        Me.EnLigneToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.EnLigneToolStripMenuItem.Text = "En Ligne"
        '
        'FiltréToolStripMenuItem
        '
        Me.FiltréToolStripMenuItem.Image = My.Resources.Resources.filtre
        Me.FiltréToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.FiltréToolStripMenuItem.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.FiltréToolStripMenuItem.Name = "FiltréToolStripMenuItem"
        Me.FiltréToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.FiltréToolStripMenuItem.Text = "Filtré"
        '
        'RestreintToolStripMenuItem
        '
        Me.RestreintToolStripMenuItem.Image = My.Resources.Resources.restreint
        Me.RestreintToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.RestreintToolStripMenuItem.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.RestreintToolStripMenuItem.Name = "RestreintToolStripMenuItem"
        Me.RestreintToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.RestreintToolStripMenuItem.Text = "Restreint"
        '
        'AbsentToolStripMenuItem
        '
        Me.AbsentToolStripMenuItem.Image = My.Resources.Resources.absent
        Me.AbsentToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.AbsentToolStripMenuItem.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.AbsentToolStripMenuItem.Name = "AbsentToolStripMenuItem"
        Me.AbsentToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.AbsentToolStripMenuItem.Text = "Absent"
        '
        'PrefsMenu
        '
        Me.PrefsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.soundMenu, Me.NotifsMenu, Me.ConnexionAutoMenu, Me.LancerMenu})
        Me.PrefsMenu.Enabled = False
        Me.PrefsMenu.Name = "PrefsMenu"
        Me.PrefsMenu.Size = New System.Drawing.Size(184, 22)
        Me.PrefsMenu.Text = "Préférences"
        '
        'soundMenu
        '
        Me.soundMenu.Name = "soundMenu"
        Me.soundMenu.Size = New System.Drawing.Size(246, 22)
        Me.soundMenu.Text = "Activer les sons"
        '
        'NotifsMenu
        '
        Me.NotifsMenu.Name = "NotifsMenu"
        Me.NotifsMenu.Size = New System.Drawing.Size(246, 22)
        Me.NotifsMenu.Text = "Activer les notifications"
        '
        'ConnexionAutoMenu
        '
        Me.ConnexionAutoMenu.Name = "ConnexionAutoMenu"
        Me.ConnexionAutoMenu.Size = New System.Drawing.Size(246, 22)
        Me.ConnexionAutoMenu.Text = "Connexion automatique"
        '
        'LancerMenu
        '
        Me.LancerMenu.Checked = True
        Me.LancerMenu.CheckState = System.Windows.Forms.CheckState.Checked
        Me.LancerMenu.Name = "LancerMenu"
        Me.LancerMenu.Size = New System.Drawing.Size(246, 22)
        Me.LancerMenu.Text = "Lancer au démarrage de window"
        '
        'ChangerDutilisateurToolStripMenuItem
        '
        Me.ChangerDutilisateurToolStripMenuItem.Enabled = False
        Me.ChangerDutilisateurToolStripMenuItem.Name = "ChangerDutilisateurToolStripMenuItem"
        Me.ChangerDutilisateurToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.ChangerDutilisateurToolStripMenuItem.Text = "Changer d'utilisateur"
        '
        'OuvrirToolStripMenuItem
        '
        Me.OuvrirToolStripMenuItem.Enabled = False
        Me.OuvrirToolStripMenuItem.Name = "OuvrirToolStripMenuItem"
        Me.OuvrirToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.OuvrirToolStripMenuItem.Text = "Ouvrir"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(181, 6)
        '
        'QuitterToolStripMenuItem
        '
        Me.QuitterToolStripMenuItem.Name = "QuitterToolStripMenuItem"
        Me.QuitterToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.QuitterToolStripMenuItem.Text = "Quitter"
        '
        'monNotifyIcon
        '
        Me.monNotifyIcon.ContextMenuStrip = Me.ContextMenuStrip1
        Me.monNotifyIcon.Icon = CType(resources.GetObject("monNotifyIcon.Icon"), System.Drawing.Icon)
        Me.monNotifyIcon.Text = "Messenger"
        Me.monNotifyIcon.Visible = True
        '
        'testConn
        '
        Me.testConn.Interval = 3000
        '
        'testSock
        '
        Me.testSock.Interval = 1000
        '
        'maNavigationBack
        '
        Me.maNavigationBack.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.maNavigationBack.Enabled = False
        Me.maNavigationBack.Image = My.Resources.Resources.arrowl
        Me.maNavigationBack.Margin = New System.Windows.Forms.Padding(5, 1, 5, 2)
        Me.maNavigationBack.Name = "maNavigationBack"
        Me.maNavigationBack.RightToLeftAutoMirrorImage = True
        Me.maNavigationBack.Size = New System.Drawing.Size(23, 22)
        Me.maNavigationBack.Text = "Page précédente"
        '
        'maNavigationNext
        '
        Me.maNavigationNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.maNavigationNext.Enabled = False
        Me.maNavigationNext.Image = My.Resources.Resources.arrowr
        Me.maNavigationNext.Name = "maNavigationNext"
        Me.maNavigationNext.RightToLeftAutoMirrorImage = True
        Me.maNavigationNext.Size = New System.Drawing.Size(23, 22)
        Me.maNavigationNext.Text = "Page suivante"
        '
        'maNavigation
        '
        Me.maNavigation.AddNewItem = Nothing
        Me.maNavigation.CountItem = Nothing
        Me.maNavigation.DeleteItem = Nothing
        Me.maNavigation.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.maNavigationHome, Me.maNavigationBack, Me.maNavigationNext})
        Me.maNavigation.Location = New System.Drawing.Point(0, 0)
        Me.maNavigation.MoveFirstItem = Nothing
        Me.maNavigation.MoveLastItem = Nothing
        Me.maNavigation.MoveNextItem = Me.maNavigationNext
        Me.maNavigation.MovePreviousItem = Me.maNavigationBack
        Me.maNavigation.Name = "maNavigation"
        Me.maNavigation.PositionItem = Nothing
        Me.maNavigation.Size = New System.Drawing.Size(440, 25)
        Me.maNavigation.TabIndex = 2
        Me.maNavigation.Visible = False
        '
        'maNavigationHome
        '
        Me.maNavigationHome.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.maNavigationHome.Image = My.Resources.Resources.home
        Me.maNavigationHome.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.maNavigationHome.Margin = New System.Windows.Forms.Padding(10, 1, 5, 2)
        Me.maNavigationHome.Name = "maNavigationHome"
        Me.maNavigationHome.Size = New System.Drawing.Size(23, 22)
        Me.maNavigationHome.Text = "Page d'accueil"
        '
        'monMessenger
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(440, 661)
        Me.Controls.Add(Me.WBmessenger)
        Me.Controls.Add(Me.maNavigation)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(446, 446)
        Me.Name = "monMessenger"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Messenger"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.maNavigation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.maNavigation.ResumeLayout(False)
        Me.maNavigation.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents StatutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnLigneToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FiltréToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RestreintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AbsentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OuvrirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents QuitterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents monNotifyIcon As System.Windows.Forms.NotifyIcon
    Friend WithEvents testConn As System.Windows.Forms.Timer
    Friend WithEvents testSock As System.Windows.Forms.Timer
    Friend WithEvents ChangerDutilisateurToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WBmessenger As System.Windows.Forms.WebBrowser
    Friend WithEvents maNavigationBack As System.Windows.Forms.ToolStripButton
    Friend WithEvents maNavigationNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents maNavigation As System.Windows.Forms.BindingNavigator
    Friend WithEvents maNavigationHome As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrefsMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotifsMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConnexionAutoMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LancerMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents soundMenu As System.Windows.Forms.ToolStripMenuItem

End Class
