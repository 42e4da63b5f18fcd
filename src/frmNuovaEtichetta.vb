''' <summary>
''' Builds a new label file: the user picks a valve family and then a label from lists filled from
''' the Cfg table of els.dat, and the matched label size drives the preview built by
''' ImpostaEtichette, CreaBMP and CreoListe. On that preview the user loads a background image,
''' places text by clicking or pressing Enter, drags a selection rectangle, and imports text from a
''' file or the clipboard. SalvaEtichetta then writes the result into the MyLabel folder. Most
''' handlers act only while the shared AnteprimaEtichetta is not Nothing, and closing the form
''' resets it and SoloSfondo. The private fields carry the loaded image path and the mouse-drag
''' state between events.
''' </summary>
Public Class frmNuovaEtichetta

    ''' <summary>
    ''' Path of the background image. Only the ByRef call in cmdLoadImg_Click can fill it, so the
    ''' two checkbox handlers use it to reload the same file.
    ''' </summary>
    Private ImgDaCaricare As String
    ''' <summary>
    ''' True only between a left-button MouseDown on Panel1 and the next MouseUp. Panel1_MouseMove
    ''' draws the selection only while it is set.
    ''' </summary>
    Private isDrag As Boolean
    ''' <summary>
    ''' The selection rectangle, shared between DisegnaSelezione while dragging and
    ''' SelezionaRettangolo on release. It is reset to Rectangle.Empty after each drag.
    ''' </summary>
    Private theRectangle As Rectangle
    ''' <summary>
    ''' Both drag points are kept in screen coordinates, not Panel1 coordinates, because they are
    ''' converted with PointToScreen.
    ''' </summary>
    Private startPoint As Point
    Private endpoint As Point

    ''' <summary>
    ''' Runs once, when the window is first shown, and not on the return from a modal dialog such
    ''' as the font or arc dialogs, which must keep the preview image and the matched label size.
    ''' </summary>
    Private Sub frmNuovaEtichetta_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        picReale.Image = Nothing
        txtNomeEtichetta.Select()
        lblDCorrispondente.Text = ""
    End Sub

    Private Sub frmNuovaEtichetta_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Resetting the shared preview arrays to Nothing at close makes every "Not
        ' AnteprimaEtichetta Is Nothing" guard fail until a new label is built, the next time the
        ' window opens.
        AttivoMenu()
        lblDCorrispondente.Text = ""
        PulisciCartella()
        picReale.Image = My.Resources.Resources.Empty
        AnteprimaEtichetta = Nothing
        SoloSfondo = Nothing
    End Sub

#Region "Caricamento form e impostazioni iniziali"
    Private Sub frmNuovaEtichetta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        TastoEsc(e)
    End Sub

    Private Sub frmNuovaEtichetta_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            'Pulizia directory 
            PulisciCartella()

            'Impostazioni lingua
            Me.Text = LeggiLingua("2000")
            cmdSalva.Text = LeggiLingua("2001")
            cmdChiudi.Text = LeggiLingua("2002")
            gbLabelName.Text = LeggiLingua("2003")
            TabControl1.TabPages(0).Text = LeggiLingua("2004")
            TabControl1.TabPages(1).Text = LeggiLingua("2005")
            TabControl1.TabPages(2).Text = LeggiLingua("2006")
            chkCircoscritta.Text = LeggiLingua("2007")
            chkInscritto.Text = LeggiLingua("2008")
            cmdLoadImg.Text = LeggiLingua("2009")
            GroupBox5.Text = LeggiLingua("2010")
            cmdFont.Text = LeggiLingua("2011")
            GroupBox4.Text = LeggiLingua("2012")
            GroupBox3.Text = LeggiLingua("2013")
            gbDimensioneValvola.Text = LeggiLingua("2015")
            gbTipoValvola.Text = LeggiLingua("2016")
            ToolStripMenuIncolla.Text = LeggiLingua("6010")

            ' Owner-draw mode is what makes TabControl1 raise DrawItem, so the tabs are painted by
            ' DisegnaLinguetta in TabControl1_DrawItem.
            TabControl1.DrawMode = TabDrawMode.OwnerDrawFixed

            'Carico la lista delle valvole
            ListBox2.Items.Clear()
            lstDiametri.Items.Clear()

            'caricamento su tabella
            cn = New Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\els.dat;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
            cn.Open()

            ' Families are grouped so each appears once, and they are filtered by the current
            ' language. Appending "" to Language turns Nothing into an empty string, so the
            ' parameter is never null.
            Dim TrovaFamiglie = "SELECT FamigliaValvola FROM Cfg WHERE Lingua = ? GROUP BY FamigliaValvola ORDER BY FamigliaValvola"
            Dim cmdSearchFamiglie As New Data.OleDb.OleDbCommand(TrovaFamiglie, cn)
            ' OleDb binds "?" parameters by position, not by name, so they must be added in the
            ' order the placeholders appear in the SQL.
            cmdSearchFamiglie.Parameters.AddWithValue("?", Language & "")
            Dim reader2 As Data.OleDb.OleDbDataReader
            reader2 = cmdSearchFamiglie.ExecuteReader

            While reader2.Read()
                ListBox2.Items.Add(reader2("FamigliaValvola").ToString)
            End While

            ' Selecting the first family makes ListBox2.Text that family for the next query. If
            ' the query returned no families, this call throws, the Catch shows the error, and
            ' lstDiametri stays empty.
            ListBox2.SetSelected(0, True)
            cmdSearchFamiglie.Dispose()

            ' Fills the label list for the preselected family, the same way ListBox2_Click does
            ' when the user picks another family.
            Dim Query = "SELECT * FROM Cfg WHERE FamigliaValvola = ? AND Lingua = ?"
            Dim cmdSearch As New Data.OleDb.OleDbCommand(Query, cn)
            cmdSearch.Parameters.AddWithValue("?", ListBox2.Text.Trim)
            cmdSearch.Parameters.AddWithValue("?", Language & "")
            Dim reader As Data.OleDb.OleDbDataReader
            reader = cmdSearch.ExecuteReader

            While reader.Read()
                lstDiametri.Items.Add(reader("EtichettaValvola").ToString)
            End While

            cn.Close()
            cn.Dispose()
            cmdSearch.Dispose()

            ' Applies the default font to lblDatiFont, Panel3 and txtEtichetta, the same three
            ' controls that cmdFont_Click passes to ScegliFont.
            FontPredefinito(lblDatiFont, Panel3, txtEtichetta)

        Catch ex As Exception
            cn.Close()
            MessageBox.Show("Error: " & ex.Message, "easyfit labelling system", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#Region "Caricamento automatico etichetta"
    Private Sub ListBox2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox2.Click
        Try
            If Not AnteprimaEtichetta Is Nothing Then
                ' Preview labels from the previous choice are removed first. UBound gives the last
                ' index of AnteprimaEtichetta, which RimuoviEtichette receives as the upper bound.
                RimuoviEtichette(UBound(AnteprimaEtichetta), Panel1, Panel4)
            End If
            'Svuoto il textbox Dimensione valvola
            lstDiametri.Items.Clear()
            lblDCorrispondente.Text = ""

            cn = New Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\els.dat;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
            cn.Open()

            Dim Query2 = "SELECT * FROM Cfg WHERE FamigliaValvola = ? AND Lingua = ?"
            Dim cmdSearch2 As New Data.OleDb.OleDbCommand(Query2, cn)
            cmdSearch2.Parameters.AddWithValue("?", ListBox2.Text.Trim)
            cmdSearch2.Parameters.AddWithValue("?", Language & "")
            Dim reader2 As Data.OleDb.OleDbDataReader
            reader2 = cmdSearch2.ExecuteReader

            While reader2.Read()
                lstDiametri.Items.Add(reader2("EtichettaValvola").ToString)
            End While

            cn.Close()
            cn.Dispose()
            cmdSearch2.Dispose()

            TrovaCorrispondenza()

        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "easyfit labelling system", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub TrovaCorrispondenza()
        Try
            'caricamento su tabella
            cn = New Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\els.dat;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
            cn.Open()

            ' This lookup filters by family and label only, not by language. The loop keeps
            ' DimensioneEtichetta from the last matching row, and with no rows the label text is
            ' left as it was.
            Dim Query = "SELECT * FROM Cfg WHERE FamigliaValvola = ? AND EtichettaValvola = ?"
            Dim cmdSearch As New Data.OleDb.OleDbCommand(Query, cn)
            cmdSearch.Parameters.AddWithValue("?", ListBox2.Text.Trim)
            cmdSearch.Parameters.AddWithValue("?", lstDiametri.Text.Trim)
            Dim reader As Data.OleDb.OleDbDataReader
            reader = cmdSearch.ExecuteReader

            While reader.Read()
                lblDCorrispondente.Text = reader("DimensioneEtichetta").ToString
            End While

            ' Builds the default file name from family and label; for example, family "PVC" and
            ' label "50" give "PVC-d50". Setting the text also raises
            ' txtNomeEtichetta_TextChanged, which sets the same title as the next line.
            txtNomeEtichetta.Text = ListBox2.Text & "-d" & lstDiametri.Text

            Me.Text = LeggiLingua("2000") & "  [" & ListBox2.Text & "-d" & lstDiametri.Text & ".els]"
            cn.Close()
            cn.Dispose()
            cmdSearch.Dispose()

        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "easyfit labelling system", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub lstDiametri_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstDiametri.Click
        Cursor = Cursors.WaitCursor
        ' Must run first: it fills lblDCorrispondente, whose size ImpostaEtichette uses to build
        ' the new preview and lblCode uses below.
        TrovaCorrispondenza()
        If Not AnteprimaEtichetta Is Nothing Then
            RimuoviEtichette(UBound(AnteprimaEtichetta), Panel1, Panel4)
        End If
        ImpostaEtichette(lblDCorrispondente.Text, PictureBox1, Me)
        ' Runs after ImpostaEtichette, in the order ImpostaEtichette, CreaBMP, CreoListe.
        CreaBMP()
        CreoListe()
        ' The code shown is a fixed prefix followed by the matched label size.
        lblCode.Text = "Code : LSE0" & lblDCorrispondente.Text
        Cursor = Cursors.Default
    End Sub
#End Region


    Private Sub cmdLoadImg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLoadImg.Click
        ' "N" is the same flag that chkCircoscritta_Click and chkInscritto_Click pass when they
        ' reload the image through CaricaImg.
        CaricaImmagine(OpenFileDialog1, ImgDaCaricare, PictureBox1, PictureBox2, picReale, "N")
    End Sub


    Private Sub cmdFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFont.Click
        ScegliFont(FontDialog1, lblDatiFont, Panel3, txtEtichetta)
    End Sub

#Region "Salvataggio nuova etichetta"
    Private Sub cmdSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalva.Click
        Try
            If Not txtNomeEtichetta.Text.Length = 0 Then
                ' An existing file is deleted only after the user confirms. Answering No leaves
                ' the file untouched and saves nothing.
                If System.IO.File.Exists(Application.StartupPath & "\MyLabel\" & txtNomeEtichetta.Text & ".els") Then
                    If MessageBox.Show(txtNomeEtichetta.Text & ".els " & LeggiLingua("6003"), "easyfit labeling system", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes Then
                        Application.DoEvents()
                        System.IO.File.Delete(Application.StartupPath & "\MyLabel\" & txtNomeEtichetta.Text & ".els")
                    Else
                        Exit Sub
                    End If
                End If

                ' UBound(SoloSfondo) is evaluated here, so saving before any label has been chosen
                ' (SoloSfondo is Nothing) raises an error that the Catch reports.
                SalvaEtichetta(Application.StartupPath & "\MyLabel\" & txtNomeEtichetta.Text & ".els", lblDCorrispondente.Text, UBound(SoloSfondo).ToString, CStr(DimImgMM), CStr(dX), CStr(dY), ListBox2.Text)
                MessageBox.Show(LeggiLingua("2014"), "easyfit labeling system", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            Else

                MessageBox.Show(LeggiLingua("6008"), "easyfit labeling system", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "easyfit labelling system", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Try
        End Try
    End Sub
#End Region

    Private Sub rbOrienta5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbOrienta5.Click
        ApriTestoArcuato("N")
    End Sub

    Private Sub TabControl1_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles TabControl1.DrawItem
        DisegnaLinguetta(TabControl1, e)
    End Sub

    Private Sub cmdChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChiudi.Click
        Me.Close()
    End Sub

#Region "Mouse Down"
    Private Sub Panel1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseDown
        If Not AnteprimaEtichetta Is Nothing Then
            Me.Cursor = Cursors.Cross

            Dim p As Control = DirectCast(sender, Control)
            If e.Button = Windows.Forms.MouseButtons.Left Then
                isDrag = True
            End If
            ' The start point is recorded for any mouse button, but only the left button starts a
            ' drag.
            startPoint = p.PointToScreen(New Point(e.X, e.Y))
        End If
    End Sub
    Private Sub Panel1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseMove
        If isDrag = True Then
            endpoint = CType(sender, Control).PointToScreen(New Point(e.X, e.Y))
            ' Called on every move while dragging, with the form's BackColor, from the fixed start
            ' point to the current pointer position.
            DisegnaSelezione(theRectangle, startPoint, endpoint, Me.BackColor)
        End If
    End Sub

    Private Sub Panel1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseUp
        If isDrag = True Then
            isDrag = False
            SelezionaRettangolo(theRectangle, Me.BackColor)
            ' Clearing the rectangle ensures the next drag does not start from the previous
            ' selection.
            theRectangle = Rectangle.Empty
        End If
        ' The cursor is reset even when no drag was in progress, for example after a right-button
        ' press that set the cross cursor.
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub picReale_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picReale.MouseDown
        ' Clicking the real-size preview places txtEtichetta's text at the click point, with
        ' orientation taken from the five rbOrienta options.
        ScrivoTestoNelPunto(e, PictureBox1, txtEtichetta, picReale, rbOrienta1, rbOrienta2, rbOrienta3, rbOrienta4, rbOrienta5)
    End Sub
#End Region

    Private Sub picReale_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles picReale.MouseEnter
        EntraMirino()
    End Sub

    Private Sub picReale_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picReale.MouseLeave
        EsceMirino(picReale, lblCoord)
    End Sub

#Region "Visualizza dimensioni picturebox"
    Private Sub picReale_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picReale.MouseMove
        ' Redrawn on every mouse move over the preview, with coordinates shown in lblCoord and
        ' related to the size in lblDCorrispondente.
        DisegnaMirino(e, picReale, lblDCorrispondente, lblCoord, txtEtichetta, rbOrienta1, rbOrienta2, rbOrienta3, rbOrienta4)
    End Sub

    Private Sub picReale_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picReale.Paint
        DisegnaGriglia(picReale, e)
    End Sub
#End Region

#Region "Escludo di salvare determinati caratteri nel nome della label"
    Private Sub txtNomeEtichetta_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNomeEtichetta.KeyPress
        ' These characters are excluded because the name becomes a file name in cmdSalva_Click.
        ' Each one is replaced by Chr(0); any other character passes unchanged.
        Dim KeyAscii As Int16 = CShort(Asc(e.KeyChar))

        If KeyAscii = Asc("\") Then
            KeyAscii = 0
        ElseIf KeyAscii = Asc("/") Then
            KeyAscii = 0
        ElseIf KeyAscii = Asc(":") Then
            KeyAscii = 0
        ElseIf KeyAscii = Asc("*") Then
            KeyAscii = 0
        ElseIf KeyAscii = Asc(Chr(34)) Then
            KeyAscii = 0
        ElseIf KeyAscii = Asc("<") Then
            KeyAscii = 0
        ElseIf KeyAscii = Asc(">") Then
            KeyAscii = 0
        ElseIf KeyAscii = Asc("|") Then
            KeyAscii = 0
        End If
        e.KeyChar = Chr(KeyAscii)
    End Sub
#End Region

    Private Sub txtEtichetta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEtichetta.KeyPress
        Dim KeyAscii As Int16 = CShort(Asc(e.KeyChar))

        ' The selection check runs on every keystroke, so with no label selected each key shows
        ' the warning and nothing is written.
        If ChkEtichetteSelezionate() = False Then
            MessageBox.Show(LeggiLingua("6009"), "easyfit labelling system", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Else
            ' Only Enter (code 13) writes the typed text onto the preview; other keys just edit
            ' the box.
            If KeyAscii = Keys.Enter Then
                ScrivoTesto(txtEtichetta.Text, txtEtichetta, picReale, rbOrienta1, rbOrienta2, rbOrienta3, rbOrienta4, rbOrienta5)
            End If
        End If
    End Sub

    Private Sub btnRimuoviSfondo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRimuoviSfondo.Click
        If Not AnteprimaEtichetta Is Nothing Then
            RimuoviSfondo()
            ' The texts are redrawn after the background is removed, so they still appear on the
            ' preview.
            RiscriviTesti()
        End If
    End Sub

    Private Sub btnPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPaste.Click
        Try
            If Not AnteprimaEtichetta Is Nothing Then
                ' OpenFileDialog1 is also passed to CaricaImmagine for images, so the filter and
                ' any earlier file name are reset before choosing a text file.
                With OpenFileDialog1
                    .Filter = "Text file (*.txt)|*.txt"
                    .FileName = ""
                End With

                If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ImportaFile(OpenFileDialog1.FileName)
                End If

            End If
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "easyfit labelling system", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Try
        End Try
    End Sub

    Private Sub chkCircoscritta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCircoscritta.Click
        If Not ImgDaCaricare Is Nothing Then
            ' Reloads the stored image so the new checkbox state is applied. Nothing happens
            ' before an image has been loaded.
            CaricaImg(ImgDaCaricare, PictureBox1, PictureBox2, picReale, "N")
        End If
    End Sub

    Private Sub chkInscritto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkInscritto.Click
        If Not ImgDaCaricare Is Nothing Then
            CaricaImg(ImgDaCaricare, PictureBox1, PictureBox2, picReale, "N")
        End If
    End Sub

    Private Sub btnCancella_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancella.Click
        CancellaTesti(picReale)
    End Sub

    Private Sub chkOmbra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOmbra.Click
        If chkOmbra.Checked = True Then
            ' OmbraTesto is shared state, so the "S" or "N" value affects text drawn from then on,
            ' not text already on the preview.
            OmbraTesto = "S"
        Else
            OmbraTesto = "N"
        End If
    End Sub

    Private Sub txtNomeEtichetta_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNomeEtichetta.TextChanged
        ' Keeps the title in step with the file name that cmdSalva_Click will use, plus the .els
        ' extension.
        Me.Text = LeggiLingua("2000") & "  [" & txtNomeEtichetta.Text & ".els]"
    End Sub

    Private Sub ToolStripMenuIncolla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuIncolla.Click
        Try
            If Not AnteprimaEtichetta Is Nothing Then
                If ChkEtichetteSelezionate() = False Then
                    MessageBox.Show(LeggiLingua("6009"), "easyfit labelling system", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                Else
                    ' Non-text clipboard content is silently ignored.
                    If Clipboard.ContainsText(TextDataFormat.Text) Then
                        Dim TestoIncolla As String

                        TestoIncolla = Clipboard.GetText(TextDataFormat.Text)
                        txtClipBoard.Text = TestoIncolla

                        ' The clipboard text is written to a temporary file, overwriting it rather
                        ' than appending, so it can go through the same ImportaFile path as a file
                        ' chosen in btnPaste_Click. If the MyTmp folder is missing, the writer
                        ' throws and the Catch reports it.
                        Dim sw As New System.IO.StreamWriter(Application.StartupPath & "\MyTmp\tmp.txt", False)
                        sw.Write(txtClipBoard.Text)
                        sw.Close()
                        ImportaFile(Application.StartupPath & "\MyTmp\tmp.txt")
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "easyfit labelling system", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub ListBox2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox2.SelectedIndexChanged

    End Sub
End Class
