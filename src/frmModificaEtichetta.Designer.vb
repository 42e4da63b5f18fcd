<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmModificaEtichetta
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmModificaEtichetta))
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.picElsFoglio = New System.Windows.Forms.PictureBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.gbEtichette = New System.Windows.Forms.GroupBox()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.btnCarica = New System.Windows.Forms.Button()
        Me.gbDimensione = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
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
        Me.lblCoord = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.picReale = New System.Windows.Forms.PictureBox()
        Me.Panel1.SuspendLayout()
        CType(Me.picElsFoglio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.gbEtichette.SuspendLayout()
        Me.gbDimensione.SuspendLayout()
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
        Me.Panel1.Controls.Add(Me.picElsFoglio)
        Me.Panel1.Location = New System.Drawing.Point(12, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(320, 540)
        Me.Panel1.TabIndex = 17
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
        Me.TabPage1.Controls.Add(Me.gbEtichette)
        Me.TabPage1.Controls.Add(Me.gbDimensione)
        Me.TabPage1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TabPage1.Location = New System.Drawing.Point(25, 4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(237, 263)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Etichetta"
        '
        'gbEtichette
        '
        Me.gbEtichette.Controls.Add(Me.ListBox1)
        Me.gbEtichette.Controls.Add(Me.btnCarica)
        Me.gbEtichette.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbEtichette.Location = New System.Drawing.Point(15, 6)
        Me.gbEtichette.Name = "gbEtichette"
        Me.gbEtichette.Size = New System.Drawing.Size(207, 191)
        Me.gbEtichette.TabIndex = 38
        Me.gbEtichette.TabStop = False
        Me.gbEtichette.Text = "Elenco"
        '
        'ListBox1
        '
        Me.ListBox1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ListBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox1.ForeColor = System.Drawing.Color.DarkRed
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(6, 19)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(195, 132)
        Me.ListBox1.TabIndex = 36
        '
        'btnCarica
        '
        Me.btnCarica.Location = New System.Drawing.Point(126, 159)
        Me.btnCarica.Name = "btnCarica"
        Me.btnCarica.Size = New System.Drawing.Size(75, 23)
        Me.btnCarica.TabIndex = 37
        Me.btnCarica.Text = "Carica"
        Me.btnCarica.UseVisualStyleBackColor = True
        '
        'gbDimensione
        '
        Me.gbDimensione.Controls.Add(Me.Label2)
        Me.gbDimensione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbDimensione.Location = New System.Drawing.Point(15, 203)
        Me.gbDimensione.Name = "gbDimensione"
        Me.gbDimensione.Size = New System.Drawing.Size(207, 57)
        Me.gbDimensione.TabIndex = 40
        Me.gbDimensione.TabStop = False
        Me.gbDimensione.Text = "Dimensione etichetta"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.ForeColor = System.Drawing.Color.DarkRed
        Me.Label2.Location = New System.Drawing.Point(6, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(195, 20)
        Me.Label2.TabIndex = 1
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.txtEtichetta.Size = New System.Drawing.Size(175, 20)
        Me.txtEtichetta.TabIndex = 62
        Me.txtEtichetta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnCancella
        '
        Me.btnCancella.Image = My.Resources.Resources.MiniEraser
        Me.btnCancella.Location = New System.Drawing.Point(187, 16)
        Me.btnCancella.Name = "btnCancella"
        Me.btnCancella.Size = New System.Drawing.Size(25, 25)
        Me.btnCancella.TabIndex = 61
        Me.btnCancella.UseVisualStyleBackColor = True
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
        'frmModificaEtichetta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(610, 590)
        Me.Controls.Add(Me.lblCoord)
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
        Me.Name = "frmModificaEtichetta"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Modifica etichetta"
        Me.Panel1.ResumeLayout(False)
        CType(Me.picElsFoglio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.gbEtichette.ResumeLayout(False)
        Me.gbDimensione.ResumeLayout(False)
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
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents picElsFoglio As System.Windows.Forms.PictureBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents gbEtichette As System.Windows.Forms.GroupBox
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents btnCarica As System.Windows.Forms.Button
    Friend WithEvents gbDimensione As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents btnRimuoviSfondo As System.Windows.Forms.Button
    Friend WithEvents cmdLoadImg As System.Windows.Forms.Button
    Friend WithEvents chkInscritto As System.Windows.Forms.RadioButton
    Friend WithEvents chkCircoscritta As System.Windows.Forms.RadioButton
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents lblDatiFont As System.Windows.Forms.Label
    Friend WithEvents lblFont As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents txtEtichetta As System.Windows.Forms.TextBox
    Friend WithEvents btnCancella As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents chkOmbra As System.Windows.Forms.CheckBox
    Friend WithEvents cmdFont As System.Windows.Forms.Button
    Friend WithEvents rbOrienta5 As System.Windows.Forms.RadioButton
    Friend WithEvents rbOrienta4 As System.Windows.Forms.RadioButton
    Friend WithEvents rbOrienta3 As System.Windows.Forms.RadioButton
    Friend WithEvents rbOrienta2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbOrienta1 As System.Windows.Forms.RadioButton
    Friend WithEvents cmdChiudi As System.Windows.Forms.Button
    Friend WithEvents cmdSalva As System.Windows.Forms.Button
    Friend WithEvents lblCoord As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents picReale As System.Windows.Forms.PictureBox
End Class
