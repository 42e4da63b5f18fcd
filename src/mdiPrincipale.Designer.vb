<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mdiPrincipale
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mdiPrincipale))
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolStripStatusLinkEVRIFEN = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewLabelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoadLabelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditLabelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LayoutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.FiltriToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContattaciToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.CfgStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.OpenToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.EditStripButton = New System.Windows.Forms.ToolStripButton()
        Me.picTmp = New System.Windows.Forms.PictureBox()
        Me.StatusStrip.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.picTmp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StatusStrip
        '
        Me.StatusStrip.BackgroundImage = My.Resources.Resources.RibbonG
        Me.StatusStrip.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel, Me.ToolStripProgressBar1, Me.ToolStripStatusLinkEVRIFEN, Me.ToolStripStatusLabel1})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 876)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Padding = New System.Windows.Forms.Padding(1, 0, 18, 0)
        Me.StatusStrip.Size = New System.Drawing.Size(1325, 25)
        Me.StatusStrip.TabIndex = 7
        Me.StatusStrip.Text = "StatusStrip"
        '
        'ToolStripStatusLabel
        '
        Me.ToolStripStatusLabel.ForeColor = System.Drawing.Color.Red
        Me.ToolStripStatusLabel.Name = "ToolStripStatusLabel"
        Me.ToolStripStatusLabel.Size = New System.Drawing.Size(0, 20)
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(125, 20)
        Me.ToolStripProgressBar1.Visible = False
        '
        'ToolStripStatusLinkEVRIFEN
        '
        Me.ToolStripStatusLinkEVRIFEN.IsLink = True
        Me.ToolStripStatusLinkEVRIFEN.Name = "ToolStripStatusLinkEVRIFEN"
        Me.ToolStripStatusLinkEVRIFEN.Size = New System.Drawing.Size(96, 20)
        Me.ToolStripStatusLinkEVRIFEN.Text = "www.labelvendor.example"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 20)
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.MenuStrip1.BackgroundImage = My.Resources.Resources.Alluminio1
        Me.MenuStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.AboutToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(8, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(1325, 28)
        Me.MenuStrip1.TabIndex = 12
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewLabelToolStripMenuItem, Me.LoadLabelToolStripMenuItem, Me.EditLabelToolStripMenuItem, Me.ToolStripSeparator3, Me.ImportToolStripMenuItem, Me.ToolStripSeparator4, Me.ExitToolStripMenuItem1})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(63, 24)
        Me.FileToolStripMenuItem.Tag = "1000"
        Me.FileToolStripMenuItem.Text = "&Labels"
        '
        'NewLabelToolStripMenuItem
        '
        Me.NewLabelToolStripMenuItem.Image = My.Resources.Resources.MiniNuovo
        Me.NewLabelToolStripMenuItem.Name = "NewLabelToolStripMenuItem"
        Me.NewLabelToolStripMenuItem.Size = New System.Drawing.Size(172, 24)
        Me.NewLabelToolStripMenuItem.Tag = "1001"
        Me.NewLabelToolStripMenuItem.Text = "&Label creation"
        '
        'LoadLabelToolStripMenuItem
        '
        Me.LoadLabelToolStripMenuItem.Image = My.Resources.Resources.MiniLoad
        Me.LoadLabelToolStripMenuItem.Name = "LoadLabelToolStripMenuItem"
        Me.LoadLabelToolStripMenuItem.Size = New System.Drawing.Size(172, 24)
        Me.LoadLabelToolStripMenuItem.Tag = "1002"
        Me.LoadLabelToolStripMenuItem.Text = "L&oad label"
        '
        'EditLabelToolStripMenuItem
        '
        Me.EditLabelToolStripMenuItem.Image = My.Resources.Resources.MiniEdit
        Me.EditLabelToolStripMenuItem.Name = "EditLabelToolStripMenuItem"
        Me.EditLabelToolStripMenuItem.Size = New System.Drawing.Size(172, 24)
        Me.EditLabelToolStripMenuItem.Tag = "1003"
        Me.EditLabelToolStripMenuItem.Text = "&Edit label"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(169, 6)
        '
        'ImportToolStripMenuItem
        '
        Me.ImportToolStripMenuItem.Image = My.Resources.Resources.MiniImporta
        Me.ImportToolStripMenuItem.Name = "ImportToolStripMenuItem"
        Me.ImportToolStripMenuItem.Size = New System.Drawing.Size(172, 24)
        Me.ImportToolStripMenuItem.Text = "Import"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(169, 6)
        '
        'ExitToolStripMenuItem1
        '
        Me.ExitToolStripMenuItem1.Image = My.Resources.Resources.esci
        Me.ExitToolStripMenuItem1.Name = "ExitToolStripMenuItem1"
        Me.ExitToolStripMenuItem1.Size = New System.Drawing.Size(172, 24)
        Me.ExitToolStripMenuItem1.Tag = "1006"
        Me.ExitToolStripMenuItem1.Text = "E&xit"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LayoutToolStripMenuItem, Me.OptionsToolStripMenuItem, Me.ToolStripSeparator5, Me.FiltriToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(57, 24)
        Me.ToolsToolStripMenuItem.Tag = "1007"
        Me.ToolsToolStripMenuItem.Text = "&Tools"
        '
        'LayoutToolStripMenuItem
        '
        Me.LayoutToolStripMenuItem.Image = My.Resources.Resources.MiniCfgPrinter
        Me.LayoutToolStripMenuItem.Name = "LayoutToolStripMenuItem"
        Me.LayoutToolStripMenuItem.Size = New System.Drawing.Size(204, 24)
        Me.LayoutToolStripMenuItem.Tag = "1008"
        Me.LayoutToolStripMenuItem.Text = "&Page setup..."
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.Image = My.Resources.Resources.MiniCfgProgramma
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(204, 24)
        Me.OptionsToolStripMenuItem.Tag = "1009"
        Me.OptionsToolStripMenuItem.Text = "&Options"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(201, 6)
        '
        'FiltriToolStripMenuItem
        '
        Me.FiltriToolStripMenuItem.Image = My.Resources.Resources.MiniPaint
        Me.FiltriToolStripMenuItem.Name = "FiltriToolStripMenuItem"
        Me.FiltriToolStripMenuItem.Size = New System.Drawing.Size(204, 24)
        Me.FiltriToolStripMenuItem.Text = "Modifica immagini"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.AboutToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpToolStripMenuItem, Me.InfoToolStripMenuItem, Me.ContattaciToolStripMenuItem})
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(28, 24)
        Me.AboutToolStripMenuItem.Text = "&?"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.Image = My.Resources.Resources.MiniHelp
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(131, 24)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'InfoToolStripMenuItem
        '
        Me.InfoToolStripMenuItem.Image = My.Resources.Resources.MiniInfo
        Me.InfoToolStripMenuItem.Name = "InfoToolStripMenuItem"
        Me.InfoToolStripMenuItem.Size = New System.Drawing.Size(131, 24)
        Me.InfoToolStripMenuItem.Text = "&Info..."
        '
        'ContattaciToolStripMenuItem
        '
        Me.ContattaciToolStripMenuItem.Image = My.Resources.Resources.MiniContatti
        Me.ContattaciToolStripMenuItem.Name = "ContattaciToolStripMenuItem"
        Me.ContattaciToolStripMenuItem.Size = New System.Drawing.Size(131, 24)
        Me.ContattaciToolStripMenuItem.Text = "&Contatti"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(45, 24)
        Me.ExitToolStripMenuItem.Tag = "1011"
        Me.ExitToolStripMenuItem.Text = "&Exit"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.RibbonG
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CfgStripButton, Me.ToolStripSeparator2, Me.NewToolStripButton, Me.OpenToolStripButton, Me.EditStripButton})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 28)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1325, 39)
        Me.ToolStrip1.TabIndex = 42
        '
        'CfgStripButton
        '
        Me.CfgStripButton.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CfgStripButton.Image = My.Resources.Resources.CfgPrinter32
        Me.CfgStripButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CfgStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CfgStripButton.Name = "CfgStripButton"
        Me.CfgStripButton.Size = New System.Drawing.Size(134, 36)
        Me.CfgStripButton.Tag = ""
        Me.CfgStripButton.Text = "Page setup..."
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'NewToolStripButton
        '
        Me.NewToolStripButton.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NewToolStripButton.Image = My.Resources.Resources.Nuovo32
        Me.NewToolStripButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.NewToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NewToolStripButton.Name = "NewToolStripButton"
        Me.NewToolStripButton.Size = New System.Drawing.Size(143, 36)
        Me.NewToolStripButton.Text = "&Label creation"
        '
        'OpenToolStripButton
        '
        Me.OpenToolStripButton.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpenToolStripButton.Image = My.Resources.Resources.Load32
        Me.OpenToolStripButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.OpenToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.OpenToolStripButton.Name = "OpenToolStripButton"
        Me.OpenToolStripButton.Size = New System.Drawing.Size(116, 36)
        Me.OpenToolStripButton.Text = "L&oad label"
        '
        'EditStripButton
        '
        Me.EditStripButton.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EditStripButton.Image = My.Resources.Resources.Edit32
        Me.EditStripButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.EditStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.EditStripButton.Name = "EditStripButton"
        Me.EditStripButton.Size = New System.Drawing.Size(109, 36)
        Me.EditStripButton.Text = "Edit label"
        '
        'picTmp
        '
        Me.picTmp.Location = New System.Drawing.Point(15, 80)
        Me.picTmp.Margin = New System.Windows.Forms.Padding(4)
        Me.picTmp.Name = "picTmp"
        Me.picTmp.Size = New System.Drawing.Size(100, 50)
        Me.picTmp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTmp.TabIndex = 44
        Me.picTmp.TabStop = False
        Me.picTmp.Visible = False
        '
        'mdiPrincipale
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackgroundImage = My.Resources.Resources.SfondoGrande
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(1325, 901)
        Me.Controls.Add(Me.picTmp)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.StatusStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "mdiPrincipale"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "easyfit labelling system [Sample Moulding Company]"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.picTmp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewLabelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoadLabelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditLabelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LayoutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InfoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContattaciToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents CfgStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents OpenToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ToolStripStatusLinkEVRIFEN As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FiltriToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents picTmp As System.Windows.Forms.PictureBox
End Class
