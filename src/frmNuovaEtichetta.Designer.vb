<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNuovaEtichetta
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNuovaEtichetta))
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuIncolla = New System.Windows.Forms.ToolStripMenuItem()
        Me.picElsFoglio = New System.Windows.Forms.PictureBox()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.gbLabelName = New System.Windows.Forms.GroupBox()
        Me.txtNomeEtichetta = New System.Windows.Forms.TextBox()
        Me.gbDimensioneValvola = New System.Windows.Forms.GroupBox()
        Me.lstDiametri = New System.Windows.Forms.ListBox()
        Me.gbTipoValvola = New System.Windows.Forms.GroupBox()
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.btnRimuoviSfondo = New System.Windows.Forms.Button()
        Me.cmdLoadImg = New System.Windows.Forms.Button()
        Me.chkInscritto = New System.Windows.Forms.RadioButton()
        Me.chkCircoscritta = New System.Windows.Forms.RadioButton()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lblDatiFont = New System.Windows.Forms.Label()
        Me.lblFont = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.txtEtichetta = New System.Windows.Forms.TextBox()
        Me.btnCancella = New System.Windows.Forms.Button()
        Me.btnPaste = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.chkOmbra = New System.Windows.Forms.CheckBox()
        Me.cmdFont = New System.Windows.Forms.Button()
        Me.rbOrienta5 = New System.Windows.Forms.RadioButton()
        Me.rbOrienta4 = New System.Windows.Forms.RadioButton()
        Me.rbOrienta3 = New System.Windows.Forms.RadioButton()
        Me.rbOrienta2 = New System.Windows.Forms.RadioButton()
        Me.rbOrienta1 = New System.Windows.Forms.RadioButton()
        Me.cmdChiudi = New System.Windows.Forms.Button()
        Me.cmdSalva = New System.Windows.Forms.Button()
        Me.lblSegAngle = New System.Windows.Forms.Label()
        Me.lblTotAngle = New System.Windows.Forms.Label()
        Me.lblC1Rad = New System.Windows.Forms.Label()
        Me.lblCoord = New System.Windows.Forms.Label()
        Me.lblDCorrispondente = New System.Windows.Forms.Label()
        Me.lblCode = New System.Windows.Forms.Label()
        Me.txtClipBoard = New System.Windows.Forms.TextBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.picReale = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.picElsFoglio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.gbLabelName.SuspendLayout()
        Me.gbDimensioneValvola.SuspendLayout()
        Me.gbTipoValvola.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picReale, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 46.55172!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 53.44828!))
        Me.TableLayoutPanel3.Controls.Add(Me.Button1, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(200, 100)
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(3, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(87, 94)
        Me.Button1.TabIndex = 13
        Me.Button1.Text = "..."
        Me.Button1.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Dock = System.Windows.Forms.DockStyle.Right
        Me.CheckBox1.Location = New System.Drawing.Point(36, 3)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(32, 18)
        Me.CheckBox1.TabIndex = 14
        Me.CheckBox1.Text = "Completa"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.DimGray
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Location = New System.Drawing.Point(14, 14)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(320, 540)
        Me.Panel2.TabIndex = 16
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Panel1.Controls.Add(Me.picElsFoglio)
        Me.Panel1.Location = New System.Drawing.Point(12, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(320, 540)
        Me.Panel1.TabIndex = 17
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuIncolla})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(153, 48)
        '
        'ToolStripMenuIncolla
        '
        Me.ToolStripMenuIncolla.Image = My.Resources.Resources.Minipaste
        Me.ToolStripMenuIncolla.Name = "ToolStripMenuIncolla"
        Me.ToolStripMenuIncolla.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripMenuIncolla.Text = "Incolla..."
        '
        'picElsFoglio
        '
        Me.picElsFoglio.Image = My.Resources.Resources.els_foglio
        Me.picElsFoglio.Location = New System.Drawing.Point(1, 362)
        Me.picElsFoglio.Name = "picElsFoglio"
        Me.picElsFoglio.Size = New System.Drawing.Size(15, 170)
        Me.picElsFoglio.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picElsFoglio.TabIndex = 0
        Me.picElsFoglio.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.SkyBlue
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Label4)
        Me.Panel4.Location = New System.Drawing.Point(748, 12)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(320, 540)
        Me.Panel4.TabIndex = 18
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 525)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(147, 13)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "SOLO SFONDO ETICHETTA"
        '
        'TabControl1
        '
        Me.TabControl1.Alignment = System.Windows.Forms.TabAlignment.Left
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(340, 12)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(266, 271)
        Me.TabControl1.TabIndex = 36
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.gbLabelName)
        Me.TabPage1.Controls.Add(Me.gbDimensioneValvola)
        Me.TabPage1.Controls.Add(Me.gbTipoValvola)
        Me.TabPage1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TabPage1.Location = New System.Drawing.Point(25, 4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(237, 263)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Imposta etichetta"
        '
        'gbLabelName
        '
        Me.gbLabelName.Controls.Add(Me.txtNomeEtichetta)
        Me.gbLabelName.Location = New System.Drawing.Point(15, 203)
        Me.gbLabelName.Name = "gbLabelName"
        Me.gbLabelName.Size = New System.Drawing.Size(207, 57)
        Me.gbLabelName.TabIndex = 40
        Me.gbLabelName.TabStop = False
        Me.gbLabelName.Text = "XXX"
        '
        'txtNomeEtichetta
        '
        Me.txtNomeEtichetta.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNomeEtichetta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomeEtichetta.ForeColor = System.Drawing.Color.DarkRed
        Me.txtNomeEtichetta.Location = New System.Drawing.Point(6, 24)
        Me.txtNomeEtichetta.Name = "txtNomeEtichetta"
        Me.txtNomeEtichetta.Size = New System.Drawing.Size(195, 20)
        Me.txtNomeEtichetta.TabIndex = 1
        Me.txtNomeEtichetta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'gbDimensioneValvola
        '
        Me.gbDimensioneValvola.Controls.Add(Me.lstDiametri)
        Me.gbDimensioneValvola.Location = New System.Drawing.Point(15, 91)
        Me.gbDimensioneValvola.Name = "gbDimensioneValvola"
        Me.gbDimensioneValvola.Size = New System.Drawing.Size(207, 106)
        Me.gbDimensioneValvola.TabIndex = 39
        Me.gbDimensioneValvola.TabStop = False
        Me.gbDimensioneValvola.Text = "Dimensione Valvola x"
        '
        'lstDiametri
        '
        Me.lstDiametri.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lstDiametri.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstDiametri.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstDiametri.FormattingEnabled = True
        Me.lstDiametri.ItemHeight = 16
        Me.lstDiametri.Location = New System.Drawing.Point(6, 25)
        Me.lstDiametri.Margin = New System.Windows.Forms.Padding(12)
        Me.lstDiametri.Name = "lstDiametri"
        Me.lstDiametri.Size = New System.Drawing.Size(195, 66)
        Me.lstDiametri.TabIndex = 37
        '
        'gbTipoValvola
        '
        Me.gbTipoValvola.Controls.Add(Me.ListBox2)
        Me.gbTipoValvola.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbTipoValvola.Location = New System.Drawing.Point(15, 6)
        Me.gbTipoValvola.Name = "gbTipoValvola"
        Me.gbTipoValvola.Size = New System.Drawing.Size(207, 78)
        Me.gbTipoValvola.TabIndex = 38
        Me.gbTipoValvola.TabStop = False
        Me.gbTipoValvola.Text = "Tipo valvola x"
        '
        'ListBox2
        '
        Me.ListBox2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ListBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.ItemHeight = 16
        Me.ListBox2.Location = New System.Drawing.Point(6, 20)
        Me.ListBox2.Margin = New System.Windows.Forms.Padding(12)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(195, 50)
        Me.ListBox2.TabIndex = 36
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.btnRimuoviSfondo)
        Me.TabPage2.Controls.Add(Me.cmdLoadImg)
        Me.TabPage2.Controls.Add(Me.chkInscritto)
        Me.TabPage2.Controls.Add(Me.chkCircoscritta)
        Me.TabPage2.Location = New System.Drawing.Point(25, 4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(237, 263)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Immagini"
        '
        'btnRimuoviSfondo
        '
        Me.btnRimuoviSfondo.Image = My.Resources.Resources.Cancel
        Me.btnRimuoviSfondo.Location = New System.Drawing.Point(206, 6)
        Me.btnRimuoviSfondo.Name = "btnRimuoviSfondo"
        Me.btnRimuoviSfondo.Size = New System.Drawing.Size(25, 43)
        Me.btnRimuoviSfondo.TabIndex = 8
        Me.btnRimuoviSfondo.UseVisualStyleBackColor = True
        '
        'cmdLoadImg
        '
        Me.cmdLoadImg.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdLoadImg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLoadImg.Image = My.Resources.Resources.LoadImg
        Me.cmdLoadImg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdLoadImg.Location = New System.Drawing.Point(6, 6)
        Me.cmdLoadImg.Name = "cmdLoadImg"
        Me.cmdLoadImg.Size = New System.Drawing.Size(194, 43)
        Me.cmdLoadImg.TabIndex = 7
        Me.cmdLoadImg.Text = "Carica immagine"
        Me.cmdLoadImg.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdLoadImg.UseVisualStyleBackColor = True
        '
        'chkInscritto
        '
        Me.chkInscritto.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkInscritto.Checked = True
        Me.chkInscritto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkInscritto.Image = My.Resources.Resources.Inscritta
        Me.chkInscritto.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chkInscritto.Location = New System.Drawing.Point(6, 104)
        Me.chkInscritto.Name = "chkInscritto"
        Me.chkInscritto.Size = New System.Drawing.Size(225, 43)
        Me.chkInscritto.TabIndex = 6
        Me.chkInscritto.TabStop = True
        Me.chkInscritto.Text = "Immagine inscritta"
        Me.chkInscritto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkInscritto.UseVisualStyleBackColor = True
        '
        'chkCircoscritta
        '
        Me.chkCircoscritta.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkCircoscritta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCircoscritta.Image = My.Resources.Resources.Circoscritta
        Me.chkCircoscritta.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chkCircoscritta.Location = New System.Drawing.Point(6, 55)
        Me.chkCircoscritta.Name = "chkCircoscritta"
        Me.chkCircoscritta.Size = New System.Drawing.Size(225, 43)
        Me.chkCircoscritta.TabIndex = 4
        Me.chkCircoscritta.Text = "Immagine circoscritta"
        Me.chkCircoscritta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCircoscritta.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage3.Controls.Add(Me.GroupBox3)
        Me.TabPage3.Controls.Add(Me.GroupBox4)
        Me.TabPage3.Controls.Add(Me.GroupBox5)
        Me.TabPage3.Location = New System.Drawing.Point(25, 4)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(237, 263)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Testo"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.Panel3)
        Me.GroupBox3.Controls.Add(Me.lblDatiFont)
        Me.GroupBox3.Controls.Add(Me.lblFont)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(12, 202)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(218, 53)
        Me.GroupBox3.TabIndex = 53
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Proprietà testo"
        '
        'Panel3
        '
        Me.Panel3.Location = New System.Drawing.Point(196, 23)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(16, 16)
        Me.Panel3.TabIndex = 23
        '
        'lblDatiFont
        '
        Me.lblDatiFont.BackColor = System.Drawing.Color.Gainsboro
        Me.lblDatiFont.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDatiFont.Location = New System.Drawing.Point(35, 23)
        Me.lblDatiFont.Margin = New System.Windows.Forms.Padding(3, 0, 3, 1)
        Me.lblDatiFont.Name = "lblDatiFont"
        Me.lblDatiFont.Size = New System.Drawing.Size(155, 16)
        Me.lblDatiFont.TabIndex = 22
        Me.lblDatiFont.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFont
        '
        Me.lblFont.AutoSize = True
        Me.lblFont.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFont.Location = New System.Drawing.Point(6, 23)
        Me.lblFont.Name = "lblFont"
        Me.lblFont.Size = New System.Drawing.Size(28, 13)
        Me.lblFont.TabIndex = 20
        Me.lblFont.Text = "Font"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtEtichetta)
        Me.GroupBox4.Controls.Add(Me.btnCancella)
        Me.GroupBox4.Controls.Add(Me.btnPaste)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(12, 143)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(218, 53)
        Me.GroupBox4.TabIndex = 39
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Testo etichetta"
        '
        'txtEtichetta
        '
        Me.txtEtichetta.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtEtichetta.Location = New System.Drawing.Point(6, 19)
        Me.txtEtichetta.Name = "txtEtichetta"
        Me.txtEtichetta.Size = New System.Drawing.Size(149, 20)
        Me.txtEtichetta.TabIndex = 62
        Me.txtEtichetta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnCancella
        '
        Me.btnCancella.Image = My.Resources.Resources.MiniEraser
        Me.btnCancella.Location = New System.Drawing.Point(161, 16)
        Me.btnCancella.Name = "btnCancella"
        Me.btnCancella.Size = New System.Drawing.Size(25, 25)
        Me.btnCancella.TabIndex = 61
        Me.btnCancella.UseVisualStyleBackColor = True
        '
        'btnPaste
        '
        Me.btnPaste.Image = My.Resources.Resources.MiniCarica
        Me.btnPaste.Location = New System.Drawing.Point(187, 16)
        Me.btnPaste.Name = "btnPaste"
        Me.btnPaste.Size = New System.Drawing.Size(25, 25)
        Me.btnPaste.TabIndex = 59
        Me.btnPaste.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.chkOmbra)
        Me.GroupBox5.Controls.Add(Me.cmdFont)
        Me.GroupBox5.Controls.Add(Me.rbOrienta5)
        Me.GroupBox5.Controls.Add(Me.rbOrienta4)
        Me.GroupBox5.Controls.Add(Me.rbOrienta3)
        Me.GroupBox5.Controls.Add(Me.rbOrienta2)
        Me.GroupBox5.Controls.Add(Me.rbOrienta1)
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(12, 6)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(218, 131)
        Me.GroupBox5.TabIndex = 29
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Impostazioni testo"
        '
        'chkOmbra
        '
        Me.chkOmbra.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkOmbra.Image = My.Resources.Resources.OmbraTesto
        Me.chkOmbra.Location = New System.Drawing.Point(58, 72)
        Me.chkOmbra.Name = "chkOmbra"
        Me.chkOmbra.Size = New System.Drawing.Size(50, 50)
        Me.chkOmbra.TabIndex = 35
        Me.chkOmbra.UseVisualStyleBackColor = True
        '
        'cmdFont
        '
        Me.cmdFont.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFont.Location = New System.Drawing.Point(110, 72)
        Me.cmdFont.Name = "cmdFont"
        Me.cmdFont.Size = New System.Drawing.Size(102, 50)
        Me.cmdFont.TabIndex = 34
        Me.cmdFont.Text = "Font"
        Me.cmdFont.UseVisualStyleBackColor = True
        '
        'rbOrienta5
        '
        Me.rbOrienta5.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbOrienta5.Image = My.Resources.Resources.Orienta5
        Me.rbOrienta5.Location = New System.Drawing.Point(6, 72)
        Me.rbOrienta5.Margin = New System.Windows.Forms.Padding(1)
        Me.rbOrienta5.Name = "rbOrienta5"
        Me.rbOrienta5.Size = New System.Drawing.Size(50, 50)
        Me.rbOrienta5.TabIndex = 28
        Me.rbOrienta5.Tag = "-180"
        Me.rbOrienta5.UseVisualStyleBackColor = True
        '
        'rbOrienta4
        '
        Me.rbOrienta4.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbOrienta4.Image = My.Resources.Resources.Orienta4
        Me.rbOrienta4.Location = New System.Drawing.Point(162, 20)
        Me.rbOrienta4.Margin = New System.Windows.Forms.Padding(1)
        Me.rbOrienta4.Name = "rbOrienta4"
        Me.rbOrienta4.Size = New System.Drawing.Size(50, 50)
        Me.rbOrienta4.TabIndex = 27
        Me.rbOrienta4.Tag = "-180"
        Me.rbOrienta4.UseVisualStyleBackColor = True
        '
        'rbOrienta3
        '
        Me.rbOrienta3.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbOrienta3.Image = My.Resources.Resources.Orienta3
        Me.rbOrienta3.Location = New System.Drawing.Point(110, 20)
        Me.rbOrienta3.Margin = New System.Windows.Forms.Padding(1)
        Me.rbOrienta3.Name = "rbOrienta3"
        Me.rbOrienta3.Size = New System.Drawing.Size(50, 50)
        Me.rbOrienta3.TabIndex = 26
        Me.rbOrienta3.Tag = "-90"
        Me.rbOrienta3.UseVisualStyleBackColor = True
        '
        'rbOrienta2
        '
        Me.rbOrienta2.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbOrienta2.Image = My.Resources.Resources.Orienta2
        Me.rbOrienta2.Location = New System.Drawing.Point(58, 20)
        Me.rbOrienta2.Margin = New System.Windows.Forms.Padding(1)
        Me.rbOrienta2.Name = "rbOrienta2"
        Me.rbOrienta2.Size = New System.Drawing.Size(50, 50)
        Me.rbOrienta2.TabIndex = 25
        Me.rbOrienta2.Tag = "90"
        Me.rbOrienta2.UseVisualStyleBackColor = True
        '
        'rbOrienta1
        '
        Me.rbOrienta1.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbOrienta1.Checked = True
        Me.rbOrienta1.Image = My.Resources.Resources.Orienta1
        Me.rbOrienta1.Location = New System.Drawing.Point(6, 20)
        Me.rbOrienta1.Margin = New System.Windows.Forms.Padding(1)
        Me.rbOrienta1.Name = "rbOrienta1"
        Me.rbOrienta1.Size = New System.Drawing.Size(50, 50)
        Me.rbOrienta1.TabIndex = 24
        Me.rbOrienta1.TabStop = True
        Me.rbOrienta1.Tag = "0"
        Me.rbOrienta1.UseVisualStyleBackColor = True
        '
        'cmdChiudi
        '
        Me.cmdChiudi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdChiudi.Location = New System.Drawing.Point(531, 557)
        Me.cmdChiudi.Name = "cmdChiudi"
        Me.cmdChiudi.Size = New System.Drawing.Size(75, 23)
        Me.cmdChiudi.TabIndex = 42
        Me.cmdChiudi.Text = "Chiudi"
        Me.cmdChiudi.UseVisualStyleBackColor = True
        '
        'cmdSalva
        '
        Me.cmdSalva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSalva.Location = New System.Drawing.Point(450, 557)
        Me.cmdSalva.Name = "cmdSalva"
        Me.cmdSalva.Size = New System.Drawing.Size(75, 23)
        Me.cmdSalva.TabIndex = 41
        Me.cmdSalva.Text = "Salva"
        Me.cmdSalva.UseVisualStyleBackColor = True
        '
        'lblSegAngle
        '
        Me.lblSegAngle.AutoSize = True
        Me.lblSegAngle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSegAngle.Location = New System.Drawing.Point(745, 585)
        Me.lblSegAngle.Name = "lblSegAngle"
        Me.lblSegAngle.Size = New System.Drawing.Size(21, 15)
        Me.lblSegAngle.TabIndex = 53
        Me.lblSegAngle.Text = "12"
        '
        'lblTotAngle
        '
        Me.lblTotAngle.AutoSize = True
        Me.lblTotAngle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotAngle.Location = New System.Drawing.Point(745, 600)
        Me.lblTotAngle.Name = "lblTotAngle"
        Me.lblTotAngle.Size = New System.Drawing.Size(15, 15)
        Me.lblTotAngle.TabIndex = 54
        Me.lblTotAngle.Text = "0"
        '
        'lblC1Rad
        '
        Me.lblC1Rad.AutoSize = True
        Me.lblC1Rad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblC1Rad.Location = New System.Drawing.Point(745, 615)
        Me.lblC1Rad.Name = "lblC1Rad"
        Me.lblC1Rad.Size = New System.Drawing.Size(15, 15)
        Me.lblC1Rad.TabIndex = 55
        Me.lblC1Rad.Text = "0"
        '
        'lblCoord
        '
        Me.lblCoord.BackColor = System.Drawing.Color.Gainsboro
        Me.lblCoord.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCoord.Location = New System.Drawing.Point(365, 288)
        Me.lblCoord.Name = "lblCoord"
        Me.lblCoord.Size = New System.Drawing.Size(241, 21)
        Me.lblCoord.TabIndex = 57
        Me.lblCoord.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDCorrispondente
        '
        Me.lblDCorrispondente.AutoSize = True
        Me.lblDCorrispondente.Location = New System.Drawing.Point(303, 562)
        Me.lblDCorrispondente.Name = "lblDCorrispondente"
        Me.lblDCorrispondente.Size = New System.Drawing.Size(96, 13)
        Me.lblDCorrispondente.TabIndex = 58
        Me.lblDCorrispondente.Text = "lblDCorrispondente"
        Me.lblDCorrispondente.Visible = False
        '
        'lblCode
        '
        Me.lblCode.AutoSize = True
        Me.lblCode.ForeColor = System.Drawing.Color.DarkRed
        Me.lblCode.Location = New System.Drawing.Point(12, 562)
        Me.lblCode.Name = "lblCode"
        Me.lblCode.Size = New System.Drawing.Size(41, 13)
        Me.lblCode.TabIndex = 59
        Me.lblCode.Text = "Code : "
        '
        'txtClipBoard
        '
        Me.txtClipBoard.Location = New System.Drawing.Point(1075, 119)
        Me.txtClipBoard.Multiline = True
        Me.txtClipBoard.Name = "txtClipBoard"
        Me.txtClipBoard.Size = New System.Drawing.Size(100, 20)
        Me.txtClipBoard.TabIndex = 61
        '
        'PictureBox2
        '
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox2.Location = New System.Drawing.Point(960, 663)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(100, 100)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 49
        Me.PictureBox2.TabStop = False
        Me.PictureBox2.WaitOnLoad = True
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(1074, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(100, 100)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 48
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.WaitOnLoad = True
        '
        'picReale
        '
        Me.picReale.BackColor = System.Drawing.Color.Gainsboro
        Me.picReale.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picReale.Cursor = System.Windows.Forms.Cursors.Cross
        Me.picReale.Image = My.Resources.Resources.Empty
        Me.picReale.Location = New System.Drawing.Point(364, 311)
        Me.picReale.Margin = New System.Windows.Forms.Padding(2)
        Me.picReale.Name = "picReale"
        Me.picReale.Size = New System.Drawing.Size(241, 241)
        Me.picReale.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picReale.TabIndex = 40
        Me.picReale.TabStop = False
        '
        'frmNuovaEtichetta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(610, 590)
        Me.Controls.Add(Me.txtClipBoard)
        Me.Controls.Add(Me.lblCode)
        Me.Controls.Add(Me.lblDCorrispondente)
        Me.Controls.Add(Me.lblCoord)
        Me.Controls.Add(Me.lblC1Rad)
        Me.Controls.Add(Me.lblTotAngle)
        Me.Controls.Add(Me.lblSegAngle)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.cmdChiudi)
        Me.Controls.Add(Me.cmdSalva)
        Me.Controls.Add(Me.picReale)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNuovaEtichetta"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Nuova etichetta"
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.picElsFoglio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.gbLabelName.ResumeLayout(False)
        Me.gbLabelName.PerformLayout()
        Me.gbDimensioneValvola.ResumeLayout(False)
        Me.gbTipoValvola.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picReale, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents cmdLoadImg As System.Windows.Forms.Button
    Friend WithEvents chkInscritto As System.Windows.Forms.RadioButton
    Friend WithEvents chkCircoscritta As System.Windows.Forms.RadioButton
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents rbOrienta4 As System.Windows.Forms.RadioButton
    Friend WithEvents rbOrienta3 As System.Windows.Forms.RadioButton
    Friend WithEvents rbOrienta2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbOrienta1 As System.Windows.Forms.RadioButton
    Friend WithEvents picReale As System.Windows.Forms.PictureBox
    Friend WithEvents cmdChiudi As System.Windows.Forms.Button
    Friend WithEvents cmdSalva As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents picElsFoglio As System.Windows.Forms.PictureBox
    Friend WithEvents rbOrienta5 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdFont As System.Windows.Forms.Button
    Friend WithEvents lblSegAngle As System.Windows.Forms.Label
    Friend WithEvents lblTotAngle As System.Windows.Forms.Label
    Friend WithEvents lblC1Rad As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents lblDatiFont As System.Windows.Forms.Label
    Friend WithEvents lblFont As System.Windows.Forms.Label
    Friend WithEvents lblCoord As System.Windows.Forms.Label
    Friend WithEvents btnRimuoviSfondo As System.Windows.Forms.Button
    Friend WithEvents btnPaste As System.Windows.Forms.Button
    Friend WithEvents btnCancella As System.Windows.Forms.Button
    Friend WithEvents txtEtichetta As System.Windows.Forms.TextBox
    Friend WithEvents gbDimensioneValvola As System.Windows.Forms.GroupBox
    Friend WithEvents gbTipoValvola As System.Windows.Forms.GroupBox
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents gbLabelName As System.Windows.Forms.GroupBox
    Friend WithEvents txtNomeEtichetta As System.Windows.Forms.TextBox
    Friend WithEvents lstDiametri As System.Windows.Forms.ListBox
    Friend WithEvents lblDCorrispondente As System.Windows.Forms.Label
    Friend WithEvents chkOmbra As System.Windows.Forms.CheckBox
    Friend WithEvents lblCode As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuIncolla As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtClipBoard As System.Windows.Forms.TextBox
End Class
