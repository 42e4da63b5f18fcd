''' <summary>
''' Editor for a saved label set. The user loads an .els file of MyLabel, changes its backgrounds
''' and texts as in the new-label window, and saves it back under the same name with the settings
''' it was loaded with.
''' </summary>
Public Class frmModificaEtichetta

    ''' <summary>
    ''' Path of the background image last chosen; the inscribed and circumscribed check boxes redraw
    ''' it only once it is set, and do nothing while it is Nothing.
    ''' </summary>
    Private ImgDaCaricare As String
    ''' <summary>
    ''' True only from a left-button press on Panel1, with a label loaded, until the next mouse-up;
    ''' Panel1_MouseMove draws the selection only while it is set.
    ''' </summary>
    Private isDrag As Boolean
    ''' <summary>
    ''' Shared by DisegnaSelezione and SelezionaRettangolo, and set back to Rectangle.Empty after
    ''' every drag, so each drag starts from an empty rectangle.
    ''' </summary>
    Private theRectangle As Rectangle
    ''' <summary>
    ''' Both ends of a drag are kept in screen coordinates (PointToScreen), so they share one
    ''' origin.
    ''' </summary>
    Private startPoint As Point
    Private endpoint As Point
    ''' <summary>
    ''' Name of the loaded label without ".els"; empty until a label has been loaded.
    ''' </summary>
    Private NomeEtichetta As String = ""
    ''' <summary>
    ''' The ImpostazioniEtichetta row of the loaded label, written back unchanged on saving.
    ''' </summary>
    Private DimensioneValvola, NumeroEtichette, InterasseEtichette, SpostamentoX, SpostamentoY, TipoValvola As String

    ''' <summary>
    ''' AnteprimaEtichetta and SoloSfondo belong to no member of this form; setting them to Nothing
    ''' is what this form's handlers read as "no label loaded".
    ''' </summary>
    Private Sub frmModificaEtichetta_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        AttivoMenu()
        PulisciCartella()
        picReale.Image = My.Resources.Resources.Empty
        AnteprimaEtichetta = Nothing
        SoloSfondo = Nothing
    End Sub

    Private Sub frmModificaEtichetta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        TastoEsc(e)
    End Sub

    ''' <summary>
    ''' Any failure here, such as a missing MyLabel folder making GetFiles throw, shows the error
    ''' box and skips the remaining steps, so the list may stay empty.
    ''' </summary>
    Private Sub frmModificaEtichetta_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            PulisciCartella()

            Me.Text = LeggiLingua("3000")
            cmdSalva.Text = LeggiLingua("3001")
            cmdChiudi.Text = LeggiLingua("3002")
            TabControl1.TabPages(0).Text = LeggiLingua("3003")
            TabControl1.TabPages(1).Text = LeggiLingua("3004")
            TabControl1.TabPages(2).Text = LeggiLingua("3005")
            chkCircoscritta.Text = LeggiLingua("3006")
            chkInscritto.Text = LeggiLingua("3007")
            cmdLoadImg.Text = LeggiLingua("3008")
            GroupBox5.Text = LeggiLingua("3009")
            cmdFont.Text = LeggiLingua("3010")
            GroupBox4.Text = LeggiLingua("3011")
            GroupBox3.Text = LeggiLingua("3012")
            gbEtichette.Text = LeggiLingua("3013")
            btnCarica.Text = LeggiLingua("3014")
            gbDimensione.Text = LeggiLingua("3015")

            ' With OwnerDrawFixed the tab control raises DrawItem, which TabControl1_DrawItem
            ' passes to DisegnaLinguetta; without it the tab headers are drawn by the system.
            TabControl1.DrawMode = TabDrawMode.OwnerDrawFixed

            ListBox1.Items.Clear()
            ' Names are listed with their ".els" extension, and that full name is what
            ' CaricaEtichetta receives and opens.
            For Each fi As IO.FileInfo In New IO.DirectoryInfo(Application.StartupPath & "\MyLabel").GetFiles("*.els")
                ListBox1.Items.Add(fi.Name)
            Next

            FontPredefinito(lblDatiFont, Panel3, txtEtichetta)
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "easyfit labelling system", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by the button and a double-click on the list; ListBox1.Text is empty while nothing is
    ''' selected, and then nothing is loaded.
    ''' </summary>
    Private Sub btnCarica_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCarica.Click, ListBox1.DoubleClick
        If ListBox1.Text <> "" Then
            CaricaEtichetta(ListBox1.Text)
        End If
    End Sub

    ''' <summary>
    ''' Loads MyLabel\MyFile as the load window does, except that the drawn texts are not saved over
    ''' the backgrounds in MyTmp: saving writes those files back as the backgrounds.
    ''' </summary>
    Private Sub CaricaEtichetta(ByVal MyFile As String)
        ' The cursor and progress bar are reset after the Try, so they come back after an error
        ' too.
        Me.Cursor = Cursors.WaitCursor
        Try
            PulisciCartella()
            ' The previous label's previews are removed before the new ones are made; UBound gives
            ' the last index of the array.
            If Not AnteprimaEtichetta Is Nothing Then
                RimuoviEtichette(UBound(AnteprimaEtichetta), Panel1, Panel4)
            End If
            ' The name is cleared before anything is read, so a load that fails midway leaves
            ' cmdSalva refusing to save instead of writing over the earlier label's file.
            NomeEtichetta = ""
            Label2.Text = ""
            picReale.Image = My.Resources.Resources.Empty

            ' The bar ends at 4: 2 after the settings, 3 while CaricaSfondi runs, 4 before the texts.
            mdiPrincipale.ToolStripProgressBar1.Value = 0
            mdiPrincipale.ToolStripProgressBar1.Maximum = 4
            mdiPrincipale.ToolStripProgressBar1.Visible = True

            ' The connection stays open through CaricaSfondi and CaricaTesti and is closed only
            ' after the texts are drawn.
            cn = New Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\MyLabel\" & MyFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
            cn.Open()

            Dim cmdTavole As New Data.OleDb.OleDbCommand("SELECT * FROM ImpostazioniEtichetta", cn)
            Dim drTavole As Data.OleDb.OleDbDataReader = cmdTavole.ExecuteReader()
            ' Each row overwrites the six fields, so with two rows the second row's values are the
            ' ones saved; with no rows the fields keep the values of the label loaded before.
            While drTavole.Read() = True
                ImpostaEtichette(drTavole("DimensioneValvola").ToString, PictureBox1, Me)
                DimensioneValvola = drTavole("DimensioneValvola").ToString
                NumeroEtichette = drTavole("NumeroEtichette").ToString
                InterasseEtichette = drTavole("InterasseEtichette").ToString
                SpostamentoX = drTavole("SpostamentoX").ToString
                SpostamentoY = drTavole("SpostamentoY").ToString
                TipoValvola = drTavole("TipoValvola").ToString
            End While
            ' The reader is closed before CaricaSfondi runs, since the same connection is used
            ' again after it.
            cmdTavole.Dispose()
            drTavole.Close()
            mdiPrincipale.ToolStripProgressBar1.Value = 2

            CaricaSfondi()
            mdiPrincipale.ToolStripProgressBar1.Value = 4

            ' Every stored text sets the shared font values before it is drawn; the font and shadow
            ' chosen in this window are put back afterwards, so new texts use what it shows.
            Dim Nome As String = FontName, Dimensione As Single = FontSize, Stile As FontStyle = FontStyle, Colore As Color = FontColor
            CaricaTesti(False)
            FontName = Nome
            FontSize = Dimensione
            FontStyle = Stile
            FontColor = Colore
            ' The shadow follows the check box, not the last stored text, matching chkOmbra_Click.
            OmbraTesto = If(chkOmbra.Checked, "S", "N")

            cn.Close()
            cn.Dispose()
            ' Set only after every step succeeded; "etichetta.els" gives "etichetta", and cmdSalva
            ' adds ".els" back, so saving goes to the file that was loaded.
            NomeEtichetta = IO.Path.GetFileNameWithoutExtension(MyFile)
            ' Label2 shows the size read from the settings and is also handed to DisegnaMirino
            ' while the mouse moves over the large preview.
            Label2.Text = DimensioneValvola
            Me.Text = LeggiLingua("3000") & "  [" & MyFile & "]"
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "easyfit labelling system", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        mdiPrincipale.ToolStripProgressBar1.Visible = False
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Writes the label back over its own file, with the settings it was loaded with.
    ''' </summary>
    Private Sub cmdSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalva.Click
        Try
            ' Without a successfully loaded label there is no file name or settings to save with,
            ' so the user is only warned.
            If NomeEtichetta.Length = 0 Then
                MessageBox.Show(LeggiLingua("3016"), "easyfit labeling system", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            ' The path is rebuilt from NomeEtichetta, e.g. "pompa" gives
            ' StartupPath\MyLabel\pompa.els.
            SalvaEtichetta(Application.StartupPath & "\MyLabel\" & NomeEtichetta & ".els", DimensioneValvola, NumeroEtichette, InterasseEtichette, SpostamentoX, SpostamentoY, TipoValvola)
            ' Reached only when SalvaEtichetta returned without throwing; a failure shows the
            ' error box instead.
            MessageBox.Show(LeggiLingua("2014"), "easyfit labeling system", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "easyfit labelling system", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmdChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChiudi.Click
        Me.Close()
    End Sub

    Private Sub TabControl1_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles TabControl1.DrawItem
        DisegnaLinguetta(TabControl1, e)
    End Sub

#Region "Sfondi"
    Private Sub cmdLoadImg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLoadImg.Click
        ' The same "M" is passed to CaricaImg and ApriTestoArcuato elsewhere in this form.
        CaricaImmagine(OpenFileDialog1, ImgDaCaricare, PictureBox1, PictureBox2, picReale, "M")
    End Sub

    ''' <summary>
    ''' Both check boxes share this handler, which applies the last chosen image again with their
    ''' current states.
    ''' </summary>
    Private Sub chkInscritto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkInscritto.Click, chkCircoscritta.Click
        If Not ImgDaCaricare Is Nothing Then
            CaricaImg(ImgDaCaricare, PictureBox1, PictureBox2, picReale, "M")
        End If
    End Sub

    Private Sub btnRimuoviSfondo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRimuoviSfondo.Click
        ' The texts are written again after the background is removed.
        If Not AnteprimaEtichetta Is Nothing Then
            RimuoviSfondo()
            RiscriviTesti()
        End If
    End Sub
#End Region

#Region "Testi"
    Private Sub cmdFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFont.Click
        ScegliFont(FontDialog1, lblDatiFont, Panel3, txtEtichetta)
    End Sub

    Private Sub chkOmbra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOmbra.Click
        ' Stored as "S" or "N", the same encoding CaricaEtichetta uses when it restores the
        ' shadow.
        OmbraTesto = If(chkOmbra.Checked, "S", "N")
    End Sub

    Private Sub rbOrienta5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbOrienta5.Click
        ApriTestoArcuato("M")
    End Sub

    ''' <summary>
    ''' Enter writes the text on the selected labels, at the point last clicked on the large preview.
    ''' </summary>
    Private Sub txtEtichetta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEtichetta.KeyPress
        ' Enter acts only while a label is loaded; without selected labels the user is warned and
        ' nothing is written.
        If e.KeyChar = ControlChars.Cr AndAlso Not AnteprimaEtichetta Is Nothing Then
            If ChkEtichetteSelezionate() = False Then
                MessageBox.Show(LeggiLingua("6009"), "easyfit labelling system", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                ScrivoTesto(txtEtichetta.Text, txtEtichetta, picReale, rbOrienta1, rbOrienta2, rbOrienta3, rbOrienta4, rbOrienta5)
            End If
        End If
    End Sub

    Private Sub btnCancella_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancella.Click
        CancellaTesti(picReale)
    End Sub
#End Region

#Region "Anteprima grande"
    Private Sub picReale_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picReale.MouseDown
        ScrivoTestoNelPunto(e, PictureBox1, txtEtichetta, picReale, rbOrienta1, rbOrienta2, rbOrienta3, rbOrienta4, rbOrienta5)
    End Sub

    Private Sub picReale_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles picReale.MouseEnter
        EntraMirino()
    End Sub

    Private Sub picReale_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picReale.MouseLeave
        EsceMirino(picReale, lblCoord)
    End Sub

    Private Sub picReale_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picReale.MouseMove
        DisegnaMirino(e, picReale, Label2, lblCoord, txtEtichetta, rbOrienta1, rbOrienta2, rbOrienta3, rbOrienta4)
    End Sub

    Private Sub picReale_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picReale.Paint
        DisegnaGriglia(picReale, e)
    End Sub
#End Region

#Region "Selezione col trascinamento"
    ''' <summary>
    ''' Any button turns the cursor into a cross and records startPoint, but only the left button
    ''' starts a drag; mouse-up restores the cursor in every case.
    ''' </summary>
    Private Sub Panel1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseDown
        If Not AnteprimaEtichetta Is Nothing Then
            Me.Cursor = Cursors.Cross

            Dim p As Control = DirectCast(sender, Control)
            If e.Button = Windows.Forms.MouseButtons.Left Then
                isDrag = True
            End If
            startPoint = p.PointToScreen(New Point(e.X, e.Y))
        End If
    End Sub

    Private Sub Panel1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseMove
        If isDrag = True Then
            endpoint = CType(sender, Control).PointToScreen(New Point(e.X, e.Y))
            DisegnaSelezione(theRectangle, startPoint, endpoint, Me.BackColor)
        End If
    End Sub

    Private Sub Panel1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseUp
        ' The selection is applied only at the end of a drag, and isDrag is cleared first so later
        ' moves draw nothing.
        If isDrag = True Then
            isDrag = False
            SelezionaRettangolo(theRectangle, Me.BackColor)
            theRectangle = Rectangle.Empty
        End If
        Me.Cursor = Cursors.Default
    End Sub
#End Region

End Class
