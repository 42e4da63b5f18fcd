''' <summary>
''' Editor for a new label set. The user picks family and size, loads backgrounds onto the selected
''' previews, places text and saves everything as an .els file in MyLabel.
''' </summary>
Public Class frmNuovaEtichetta

    Private ImgDaCaricare As String
    Private isDrag As Boolean
    Private theRectangle As Rectangle
    Private startPoint As Point
    Private endpoint As Point

    ''' <summary>
    ''' Runs on every activation, including the return from a modal dialog such as the font or arc
    ''' dialogs. The preview image and the matched label size are therefore reset each time.
    ''' </summary>
    Private Sub frmNuovaEtichetta_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        picReale.Image = Nothing
        txtNomeEtichetta.Select()
        lblDCorrispondente.Text = ""
    End Sub

    ''' <summary>
    ''' Empties the temp folder and drops the shared preview arrays, so the next opening starts with
    ''' no labels.
    ''' </summary>
    Private Sub frmNuovaEtichetta_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        AttivoMenu()
        lblDCorrispondente.Text = ""
        PulisciCartella()
        picReale.Image = My.Resources.Resources.Empty
        AnteprimaEtichetta = Nothing
        SoloSfondo = Nothing
    End Sub

#Region "Caricamenti per default"
    ''' <summary>
    ''' Loads ImgDaCaricare into every selected preview, meaning every preview with a FixedSingle
    ''' border. Temp files are named by label index, so label 3 uses MyTmp\3.png.
    ''' </summary>
    Private Sub CaricaImg()
        Try
            mdiPrincipale.ToolStripProgressBar1.Maximum = UBound(AnteprimaEtichetta)

            For i = 0 To UBound(AnteprimaEtichetta)
                ' Only the files of selected labels are deleted. Unselected labels keep whatever
                ' image they already had.
                If System.IO.File.Exists(Application.StartupPath & "\MyTmp\" & i & ".png") = True Then
                    If AnteprimaEtichetta(i).BorderStyle = BorderStyle.FixedSingle Then
                        Kill(Application.StartupPath & "\MyTmp\" & i & ".png")
                    End If
                End If
            Next

            'Copia l'immagine nella cartella MyTmp.
            'nome immagine Pippo.png
            CreaImgBase(PicSize, "Pippo")
            PictureBox1.ImageLocation = Application.StartupPath & "/MyTmp/" & "Pippo.png"
            ' PictureBox1 has WaitOnLoad set, so the base image loads while ImageLocation is
            ' assigned.
            Application.DoEvents()

            mdiPrincipale.ToolStripProgressBar1.Visible = True

            For i = 0 To UBound(AnteprimaEtichetta)
                ' Values run from 0 to UBound, matching the Maximum set above.
                mdiPrincipale.ToolStripProgressBar1.Value = i
                'controllo se la label è selezionata (bordo nero)
                If AnteprimaEtichetta(i).BorderStyle = BorderStyle.FixedSingle Then
                    'se è selezionata ci carico l'immagine dentro
                    ImgResize(PicSize, ImgDaCaricare, i, PictureBox1, PictureBox2, "N")
                    AnteprimaEtichetta(i).ImageLocation = Application.StartupPath & "/MyTmp/" & i & ".png"
                    ' Both arrays point at the same file. SoloSfondo keeps the background alone,
                    ' and btnCancella rebuilds the bitmaps from it.
                    SoloSfondo(i).ImageLocation = Application.StartupPath & "/MyTmp/" & i & ".png"
                    'Faccio il crop dell'immagine per passarci sopra il testo
                    Crop(i)
                    ' After the loop the large preview shows the last selected label.
                    picReale.Image = AnteprimaEtichetta(i).Image
                End If
            Next

            ' Texts are re-applied only after the bitmaps have been rebuilt over the new
            ' backgrounds.
            CreaBMP()
            RiscriviTesti()

            mdiPrincipale.ToolStripProgressBar1.Visible = False

        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "easyfit labelling system", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "Caricamento form e impostazioni iniziali"
    ''' <summary>
    ''' Escape deselects every label by removing its border.
    ''' </summary>
    Private Sub frmNuovaEtichetta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If Not AnteprimaEtichetta Is Nothing Then
                For i = 0 To UBound(AnteprimaEtichetta)
                    AnteprimaEtichetta(i).BorderStyle = BorderStyle.None
                Next
            End If
        End If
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

            ' Owner drawing sends all tab painting to TabControl1_DrawItem.
            TabControl1.DrawMode = TabDrawMode.OwnerDrawFixed

            'Carico la lista delle valvole
            ListBox2.Items.Clear()
            lstDiametri.Items.Clear()

            'caricamento su tabella
            cn = New Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\els.dat;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
            cn.Open()

            ' GROUP BY gives one row per family for the current language, in sorted order.
            Dim TrovaFamiglie = "SELECT FamigliaValvola FROM Cfg WHERE Lingua = ? GROUP BY FamigliaValvola ORDER BY FamigliaValvola"
            Dim cmdSearchFamiglie As New Data.OleDb.OleDbCommand(TrovaFamiglie, cn)
            ' Concatenating with "" turns a Nothing language into an empty string, so the
            ' parameter is never null.
            cmdSearchFamiglie.Parameters.AddWithValue("?", Language & "")
            Dim reader2 As Data.OleDb.OleDbDataReader
            reader2 = cmdSearchFamiglie.ExecuteReader

            While reader2.Read()
                ListBox2.Items.Add(reader2("FamigliaValvola").ToString)
            End While

            ' If no family exists for the language, index 0 is out of range. The exception goes to
            ' the Catch, and the size list and font defaults below are skipped.
            ListBox2.SetSelected(0, True)
            cmdSearchFamiglie.Dispose()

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

            'Imposto il font di default e il colore nero
            FontName = lblDatiFont.Font.Name
            ' The defaults come from lblDatiFont's designer font, and the colour is black.
            FontSize = lblDatiFont.Font.Size
            FontStyle = lblDatiFont.Font.Style
            FontColor = Color.Black

            'da usare per ricreare all'interno della ScriviTesto nOmbra
            Dim Font As Font = New Font(FontName, FontSize, FontStyle)

            'Visualizzo dati del font
            lblDatiFont.Font = New Font(FontName, 8, FontStyle)
            ' Shows the name and the rounded size, such as "Microsoft Sans Serif,8" for 8.25. The
            ' label itself always uses size 8.
            lblDatiFont.Text = FontName & "," & Math.Round(FontSize, 0)
            Panel3.BackColor = FontColor
            txtEtichetta.ForeColor = FontColor

        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "easyfit labelling system", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#Region "Caricamento automatico etichetta"
    ''' <summary>
    ''' Changing family removes the current previews and reloads the sizes. No size is selected
    ''' after the refill, so the lookup below runs with an empty size and the name gets only the
    ''' family part, as in "Family-d".
    ''' </summary>
    Private Sub ListBox2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox2.Click
        Try
            If Not AnteprimaEtichetta Is Nothing Then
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

    ''' <summary>
    ''' Looks up the label size for the family and size pair, without filtering on language. With
    ''' several rows the last one wins. With none, lblDCorrispondente keeps its previous text.
    ''' </summary>
    Private Sub TrovaCorrispondenza()
        Try
            'caricamento su tabella
            cn = New Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\els.dat;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
            cn.Open()

            Dim Query = "SELECT * FROM Cfg WHERE FamigliaValvola = ? AND EtichettaValvola = ?"
            Dim cmdSearch As New Data.OleDb.OleDbCommand(Query, cn)
            cmdSearch.Parameters.AddWithValue("?", ListBox2.Text.Trim)
            cmdSearch.Parameters.AddWithValue("?", lstDiametri.Text.Trim)
            Dim reader As Data.OleDb.OleDbDataReader
            reader = cmdSearch.ExecuteReader

            While reader.Read()
                lblDCorrispondente.Text = reader("DimensioneEtichetta").ToString
            End While

            ' The name is family, "-d", then size: family "A" with size "25" gives "A-d25". This
            ' also raises TextChanged, which sets the same title.
            txtNomeEtichetta.Text = ListBox2.Text & "-d" & lstDiametri.Text

            Me.Text = LeggiLingua("2000") & "  [" & ListBox2.Text & "-d" & lstDiametri.Text & ".els]"
            cn.Close()
            cn.Dispose()
            cmdSearch.Dispose()

        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "easyfit labelling system", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' The lookup must run first, because ImpostaEtichette is built from lblDCorrispondente. Old
    ''' previews are removed before the new ones are created.
    ''' </summary>
    Private Sub lstDiametri_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstDiametri.Click
        Cursor = Cursors.WaitCursor
        TrovaCorrispondenza()
        If Not AnteprimaEtichetta Is Nothing Then
            RimuoviEtichette(UBound(AnteprimaEtichetta), Panel1, Panel4)
        End If
        ImpostaEtichette(lblDCorrispondente.Text, PictureBox1, Me)
        CreaBMP()
        CreoListe()
        ' Size 25 gives "Code : LSE025".
        lblCode.Text = "Code : LSE0" & lblDCorrispondente.Text
        Cursor = Cursors.Default
    End Sub
#End Region


    ''' <summary>
    ''' Does nothing when no previews exist. At least one label must be selected.
    ''' </summary>
    Private Sub cmdLoadImg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLoadImg.Click
        Try
            If Not AnteprimaEtichetta Is Nothing Then
                If ChkEtichetteSelezionate() = False Then
                    MessageBox.Show(LeggiLingua("6009"), "easyfit labelling system", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                With OpenFileDialog1
                    .Filter = "JPG (*.jpg)|*.jpg|PNG (*.png)|*.png|TIF (*.tif)|*.tif|GIF (*.gif)|*.gif|BMP (*.bmp)|*.bmp"
                    .FileName = ""
                End With

                If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    Application.DoEvents()
                    ImgDaCaricare = OpenFileDialog1.FileName
                    CaricaImg()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "easyfit labelling system", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Try
        End Try
    End Sub


    'Scelgo e visualizzo il font che si vuole usare
    Private Sub cmdFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFont.Click
        'abilito la possibilità di scegliere i colori
        FontDialog1.ShowColor = True
        If (FontDialog1.ShowDialog() = DialogResult.OK) Then
            'Carichiamo le scelte dell'utente nelle variabili globali
            FontName = FontDialog1.Font.Name
            FontSize = FontDialog1.Font.Size
            FontStyle = FontDialog1.Font.Style
            FontColor = FontDialog1.Color

            'da usare per ricreare all'interno della ScriviTesto
            Dim Font As Font = New Font(FontName, FontSize, FontStyle)
            Dim TmpFont As Font = New Font(FontName, 8, FontStyle)

            'Visualizzo dati del font
            lblDatiFont.Font = TmpFont
            lblDatiFont.Text = FontName & "," & Math.Round(FontSize, 0)
            Panel3.BackColor = FontColor
            txtEtichetta.ForeColor = FontColor
        End If
    End Sub

#Region "Salvataggio nuova etichetta"
    Private Sub cmdSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalva.Click
        Try
            ' An empty name only shows a warning. An existing file is deleted only after a Yes
            ' answer.
            If Not txtNomeEtichetta.Text.Length = 0 Then
                If System.IO.File.Exists(Application.StartupPath & "\MyLabel\" & txtNomeEtichetta.Text & ".els") Then
                    If MessageBox.Show(txtNomeEtichetta.Text & ".els " & LeggiLingua("6003"), "easyfit labeling system", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes Then
                        Application.DoEvents()
                        System.IO.File.Delete(Application.StartupPath & "\MyLabel\" & txtNomeEtichetta.Text & ".els")
                    Else
                        Exit Sub
                    End If
                End If

                'Copio etim.dll in MyLabel e lo rinomino col nome della nuova etichetta (txtNomeEtichetta.Text)
                FileCopy(Application.StartupPath & "\etim.dll", Application.StartupPath & "\MyLabel\" & txtNomeEtichetta.Text & ".els")

                'Carico e apro il database    
                cn = New Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\MyLabel\" & txtNomeEtichetta.Text & ".els;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
                cn.Open()

                Dim Comando As New Data.OleDb.OleDbCommand


                Comando.Connection = cn
                'DimensioneValvola = Dimensione della valvola
                'NumeroEtichette = Numero di label
                'InterasseEtichette = Interasse
                'SpostamentoX = distanza X
                'SpostamentoY = distanza Y

                'Applico le impostazioni generali
                Comando.CommandText = "INSERT INTO ImpostazioniEtichetta (DimensioneValvola,NumeroEtichette,InterasseEtichette,SpostamentoX,SpostamentoY,TipoValvola) VALUES (?,?,?,?,?,?)"
                ' NumeroEtichette stores UBound, which is the label count minus one. Four labels
                ' store "3".
                Comando.Parameters.AddWithValue("?", lblDCorrispondente.Text)
                Comando.Parameters.AddWithValue("?", UBound(SoloSfondo).ToString)
                Comando.Parameters.AddWithValue("?", CStr(DimImgMM))
                Comando.Parameters.AddWithValue("?", CStr(dX))
                Comando.Parameters.AddWithValue("?", CStr(dY))
                Comando.Parameters.AddWithValue("?", ListBox2.Text)
                Comando.ExecuteNonQuery()
                Comando.Dispose()

                'Applico le impostazioni relative al testo 
                For i As Integer = 0 To UBound(AnteprimaEtichetta)
                    For k As Integer = 0 To CmbList(i).Count - 1
                        If CmbList(i).Item(k).ToString.Length > 0 Then
                            Dim parts() As String = Split(CmbList(i).Item(k).ToString, ";")
                            Comando.Connection = cn
                            ' Field order in each CmbList entry differs from the column order:
                            ' parts(1) goes to TestoEtichetta, parts(2) to IC, and parts(3) to
                            ' parts(10) to NomeFont through TipoScritta. Each entry needs at least
                            ' 15 fields, and a ';' inside any field moves every later part along
                            ' by one.
                            Comando.CommandText = "INSERT INTO DatiEtichetta (NumeroEtichetta,NomeFont,DimensioneFont,StileFont,ColoreFont,AngoloFont,X,Y,TipoScritta,TestoEtichetta,IC,AngoloDiviso,AngoloTotale,Raggio,Ombra) VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
                            ' The same command object is reused for every row. Clearing removes
                            ' the six parameters of the settings insert, and those of the previous
                            ' row, so exactly fifteen positional values are bound.
                            Comando.Parameters.Clear()
                            Comando.Parameters.AddWithValue("?", parts(0))
                            Comando.Parameters.AddWithValue("?", parts(3))
                            Comando.Parameters.AddWithValue("?", parts(4))
                            Comando.Parameters.AddWithValue("?", parts(5))
                            Comando.Parameters.AddWithValue("?", parts(6))
                            Comando.Parameters.AddWithValue("?", parts(7))
                            Comando.Parameters.AddWithValue("?", parts(8))
                            Comando.Parameters.AddWithValue("?", parts(9))
                            Comando.Parameters.AddWithValue("?", parts(10))
                            Comando.Parameters.AddWithValue("?", parts(1))
                            Comando.Parameters.AddWithValue("?", parts(2))
                            Comando.Parameters.AddWithValue("?", parts(11))
                            Comando.Parameters.AddWithValue("?", parts(12))
                            Comando.Parameters.AddWithValue("?", parts(13))
                            Comando.Parameters.AddWithValue("?", parts(14))
                            Comando.ExecuteNonQuery()
                            Comando.Dispose()
                        End If
                    Next
                Next

                Dim di As New System.IO.DirectoryInfo(Application.StartupPath & "\MyTmp")
                ' Every PNG in MyTmp except the base image is stored. The key is the file name
                ' without ".png", so "3.png" is stored as "3", the label index.
                Dim aryFi() As System.IO.FileInfo = di.GetFiles("*.png")
                Dim fi As System.IO.FileInfo

                For Each fi In aryFi
                    ' Carico le immagini solo se non è quella vuota                   
                    If Not fi.Name = "Pippo.png" Then
                        CaricaPic(Application.StartupPath & "\MyTmp\" & fi.Name, Mid(fi.Name, 1, Len(fi.Name) - 4))
                    End If
                Next
                cn.Close()
                cn.Dispose()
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
        If Not AnteprimaEtichetta Is Nothing Then
            If ChkEtichetteSelezionate() = False Then
                MessageBox.Show(LeggiLingua("6009"), "easyfit labelling system", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            Else
                TestoArcuato.MyFrm("N")
                TestoArcuato.ShowDialog()
            End If
        End If
    End Sub

    Private Sub TabControl1_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles TabControl1.DrawItem
        Dim currentTab As TabPage = TabControl1.TabPages(e.Index)
        Dim tabArea As Rectangle = TabControl1.GetTabRect(e.Index)

        Dim brushBack As New SolidBrush(Color.Gray)
        Dim brushFore As New SolidBrush(Color.White)

        Dim sf As New StringFormat
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center

        Dim boolSelected As Boolean = (e.State And DrawItemState.Selected) <> 0

        ' The selected tab takes the page background and red text, and grows by 2 px on each side.
        If boolSelected Then
            brushBack.Color = TabControl1.TabPages(0).BackColor
            brushFore.Color = Color.Red
            tabArea.Inflate(2, 2)
        End If

        If (TabControl1.Alignment = System.Windows.Forms.TabAlignment.Left Or TabControl1.Alignment = System.Windows.Forms.TabAlignment.Right) Then
            Dim flipAngle As Single = 90
            If TabControl1.Alignment = TabAlignment.Left Then flipAngle = 270
            Dim flipPoint = New PointF(tabArea.Left + tabArea.Width \ 2, tabArea.Top + tabArea.Height \ 2)
            e.Graphics.TranslateTransform(flipPoint.X, flipPoint.Y)
            e.Graphics.RotateTransform(flipAngle)
            ' After the 270 degree rotation about the tab centre, width and height swap so the
            ' text runs along the tab. A 21 x 100 tab becomes (-50, -10, 100, 21), using integer
            ' division.
            tabArea = New Rectangle(-(tabArea.Height \ 2), -(tabArea.Width \ 2), tabArea.Height, tabArea.Width)
        End If

        e.Graphics.FillRectangle(brushBack, tabArea)
        e.Graphics.DrawString(currentTab.Text, e.Font, brushFore, tabArea, sf)
        ' The transform must be reset because the same Graphics is used for the next tab.
        e.Graphics.ResetTransform()

        brushBack.Dispose()
        brushFore.Dispose()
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
            ' The start point is kept in screen coordinates. Dragging starts only with the left
            ' button.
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
        If isDrag = True Then
            isDrag = False
            SelezionaRettangolo(theRectangle, Me.BackColor)
            theRectangle = Rectangle.Empty
        End If
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Writes to every selected label. Straight text uses 0, 90, -90 or -180 degrees according to
    ''' the radio button. rbOrienta5 uses the arc with the shared angle and radius values.
    ''' </summary>
    Private Sub ScrivoTesto(TestoEtichetta As String)
        If Not AnteprimaEtichetta Is Nothing Then
            For i = 0 To UBound(AnteprimaEtichetta)
                If AnteprimaEtichetta(i).BorderStyle = BorderStyle.FixedSingle Then

                    If rbOrienta5.Checked = False Then

                        If rbOrienta1.Checked = True Then
                            ScriviTestoLineare(BMP(i), TestoEtichetta, 0, xPic, yPic, i, True)
                            picReale.Image = AnteprimaEtichetta(i).Image
                        ElseIf rbOrienta2.Checked = True Then
                            ScriviTestoLineare(BMP(i), TestoEtichetta, 90, xPic, yPic, i, True)
                            picReale.Image = AnteprimaEtichetta(i).Image
                        ElseIf rbOrienta3.Checked = True Then
                            ScriviTestoLineare(BMP(i), TestoEtichetta, -90, xPic, yPic, i, True)
                            picReale.Image = AnteprimaEtichetta(i).Image
                        ElseIf rbOrienta4.Checked = True Then
                            ScriviTestoLineare(BMP(i), TestoEtichetta, -180, xPic, yPic, i, True)
                            picReale.Image = AnteprimaEtichetta(i).Image
                        End If
                    Else
                        ScriviTestoArco(BMP(i), TestoEtichetta, 0, 0, 0, i, AngoloDivisioneTesto, AngoloInizioTesto, RaggioTesto, True)
                        picReale.Image = AnteprimaEtichetta(i).Image
                    End If

                End If
            Next
            ' The box is emptied after each write, so a further click writes empty text until new
            ' text is typed.
            txtEtichetta.Text = ""
        End If
    End Sub

    Private Sub picReale_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picReale.MouseDown
        If Not AnteprimaEtichetta Is Nothing Then
            If ChkEtichetteSelezionate() = False Then
                MessageBox.Show(LeggiLingua("6009"), "easyfit labelling system", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            'recupero le coordinate del punto massimo a cui è possibile scrivere
            Dim DivX As Single = PictureBox1.Width / picReale.Width
            Dim DivY As Single = PictureBox1.Height / picReale.Height

            'Mi serve principalmente dopo quando applico il testo alle label
            xPic = e.X * DivX
            yPic = e.Y * DivY

            ScrivoTesto(txtEtichetta.Text)

        End If
    End Sub
#End Region

    Private Sub picReale_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles picReale.MouseEnter
        If Not AnteprimaEtichetta Is Nothing Then
            ' Hide and Show calls are counted by Windows, so each Hide here needs the Show in
            ' MouseLeave.
            Cursor.Hide()
        End If
    End Sub

    Private Sub picReale_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picReale.MouseLeave
        If Not AnteprimaEtichetta Is Nothing Then
            Cursor.Show()
            picReale.Refresh()
            lblCoord.Text = ""
        End If
    End Sub

#Region "Visualizza dimensioni picturebox"
    Private Sub picReale_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picReale.MouseMove
        If Not AnteprimaEtichetta Is Nothing Then
            ' Drawing done through CreateGraphics is not kept. Refresh erases the previous
            ' crosshair and text and repaints the grid.
            picReale.Refresh()

            Dim d As Graphics = picReale.CreateGraphics()

            Dim Pen As Pen = New Pen(Color.Black, 1)
            Pen.DashStyle = Drawing2D.DashStyle.Dash

            d.DrawLine(Pen, e.X - picReale.Width, e.Y, e.X + picReale.Width, e.Y)
            d.DrawLine(Pen, e.X, e.Y - picReale.Height, e.X, e.Y + picReale.Height)

            Dim FontSizePreview As Single

            ' Each size has its own preview pixels per millimetre and font scale. For size 20 it
            ' is 17 px/mm, so x = 170 reads as 10 mm. Only 20, 25, 32, 40, 50 and 63 set
            ' FontSizePreview; for any other text it stays 0, which the Font constructor below
            ' does not accept.
            If lblDCorrispondente.Text = "20" Then
                lblCoord.Text = Math.Round(e.X / 17, 1) & " mm   " & Math.Round(e.Y / 17, 1) & " mm"
                FontSizePreview = FontSize * 4
            ElseIf lblDCorrispondente.Text = "25" Then
                lblCoord.Text = Math.Round(e.X / 14, 1) & " mm   " & Math.Round(e.Y / 14, 1) & " mm"
                FontSizePreview = FontSize * 3.5
            ElseIf lblDCorrispondente.Text = "32" Then
                lblCoord.Text = Math.Round(e.X / 12, 1) & " mm   " & Math.Round(e.Y / 12, 1) & " mm"
                FontSizePreview = FontSize * 3
            ElseIf lblDCorrispondente.Text = "40" Then
                lblCoord.Text = Math.Round(e.X / 10, 1) & " mm   " & Math.Round(e.Y / 10, 1) & " mm"
                FontSizePreview = FontSize * 2.5
            ElseIf lblDCorrispondente.Text = "50" Then
                lblCoord.Text = Math.Round(e.X / 9, 1) & " mm   " & Math.Round(e.Y / 9, 1) & " mm"
                FontSizePreview = FontSize * 2
            ElseIf lblDCorrispondente.Text = "63" Then
                lblCoord.Text = Math.Round(e.X / 7.7, 1) & " mm   " & Math.Round(e.Y / 7.7, 1) & " mm"
                FontSizePreview = FontSize * 2
            End If

            Dim F As New Font(FontName, FontSizePreview, FontStyle)
            Dim strFormat As New StringFormat
            Dim myBrush As New SolidBrush(FontColor)

            strFormat.Alignment = StringAlignment.Center

            Dim tstSize As SizeF
            tstSize = d.MeasureString(txtEtichetta.Text, F)
            ' Half the text height shifts the text across its own direction, so it is centred on
            ' the cursor as well as along it.
            Dim font_height As Single = tstSize.Height / 2

            If rbOrienta1.Checked = True Then
                d.TranslateTransform(e.X, e.Y - font_height)
                d.RotateTransform(0)
                d.RotateTransform(0)
                d.DrawString(txtEtichetta.Text, F, myBrush, 0, 0, strFormat)
                d.ResetTransform()

            ElseIf rbOrienta2.Checked = True Then

                d.TranslateTransform(e.X + font_height, e.Y)
                d.RotateTransform(0)
                d.RotateTransform(90)
                d.DrawString(txtEtichetta.Text, F, myBrush, 0, 0, strFormat)
                d.ResetTransform()

            ElseIf rbOrienta3.Checked = True Then

                d.TranslateTransform(e.X - font_height, e.Y)
                d.RotateTransform(0)
                d.RotateTransform(-90)
                d.DrawString(txtEtichetta.Text, F, myBrush, 0, 0, strFormat)
                d.ResetTransform()

            ElseIf rbOrienta4.Checked = True Then

                d.TranslateTransform(e.X, e.Y + font_height)
                d.RotateTransform(0)
                d.RotateTransform(-180)
                d.DrawString(txtEtichetta.Text, F, myBrush, 0, 0, strFormat)
                d.ResetTransform()

            End If

        End If
    End Sub

    ''' <summary>
    ''' Draws the fixed 6 x 6 guide grid plus the centre lines. On the 241 px box the lines are
    ''' about 40.2 px apart.
    ''' </summary>
    Private Sub picReale_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picReale.Paint
        Dim g As Graphics = e.Graphics
        Dim _width As Single
        Dim _height As Single

        _width = CType(picReale.Width / 1, Single)
        _height = CType(picReale.Height / 1, Single)

        ' example: draw crosshair
        g.DrawLine(New Pen(Color.LightSteelBlue), _width / 2 + 1, 0, _width / 2 + 1, _height)
        g.DrawLine(New Pen(Color.LightSteelBlue), 0, _height / 2 + 1, _width, _height / 2 + 1)
        ' example: draw rule marks for ticks
        For i As Integer = 1 To 6
            g.DrawLine(New Pen(Color.LightSteelBlue), _width / 6 * i, 0, _width / 6 * i, _height)
            g.DrawLine(New Pen(Color.LightSteelBlue), 0, _height / 6 * i, _width, _height / 6 * i)
        Next
    End Sub
#End Region

#Region "Escludo di salvare determinati caratteri nel nome della label"
    Private Sub txtNomeEtichetta_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNomeEtichetta.KeyPress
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

        ' The selection check runs on every keypress, before Enter is tested.
        If ChkEtichetteSelezionate() = False Then
            MessageBox.Show(LeggiLingua("6009"), "easyfit labelling system", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Else
            If KeyAscii = 13 Then
                ScrivoTesto(txtEtichetta.Text)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Texts are rewritten after the background is removed, so they stay on the labels.
    ''' </summary>
    Private Sub btnRimuoviSfondo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRimuoviSfondo.Click
        If Not AnteprimaEtichetta Is Nothing Then
            RimuoviSfondo()
            RiscriviTesti()
        End If
    End Sub

    Private Sub btnPaste_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPaste.Click
        Try
            If Not AnteprimaEtichetta Is Nothing Then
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

    ''' <summary>
    ''' Switching image mode reloads the last chosen file. Before any file has been chosen nothing
    ''' happens.
    ''' </summary>
    Private Sub chkCircoscritta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCircoscritta.Click
        If Not ImgDaCaricare Is Nothing Then
            CaricaImg()
        End If
    End Sub

    Private Sub chkInscritto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkInscritto.Click
        If Not ImgDaCaricare Is Nothing Then
            CaricaImg()
        End If
    End Sub

    ''' <summary>
    ''' Resets each selected bitmap to a copy of its background-only image and empties its text
    ''' list. No text rows are then saved for that label.
    ''' </summary>
    Private Sub btnCancella_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancella.Click
        If Not AnteprimaEtichetta Is Nothing Then
            For i = 0 To UBound(AnteprimaEtichetta)
                If AnteprimaEtichetta(i).BorderStyle = BorderStyle.FixedSingle Then
                    BMP(i) = New Bitmap(SoloSfondo(i).Image)
                    CmbList(i).Clear()
                End If
            Next
            PulisciEtichette()
            picReale.Image = AnteprimaEtichetta(NumeroAnteprima).Image
        End If
    End Sub

    Private Sub chkOmbra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOmbra.Click
        If chkOmbra.Checked = True Then
            ' "S" or "N" is read as the shadow flag when text is written.
            OmbraTesto = "S"
        Else
            OmbraTesto = "N"
        End If
    End Sub

    Private Sub txtNomeEtichetta_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNomeEtichetta.TextChanged
        Me.Text = LeggiLingua("2000") & "  [" & txtNomeEtichetta.Text & ".els]"
    End Sub

    Private Sub ToolStripMenuIncolla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuIncolla.Click
        Try
            If Not AnteprimaEtichetta Is Nothing Then
                If ChkEtichetteSelezionate() = False Then
                    MessageBox.Show(LeggiLingua("6009"), "easyfit labelling system", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                Else
                    If Clipboard.ContainsText(TextDataFormat.Text) Then
                        Dim TestoIncolla As String

                        TestoIncolla = Clipboard.GetText(TextDataFormat.Text)
                        txtClipBoard.Text = TestoIncolla

                        ' The clipboard text overwrites MyTmp\tmp.txt and is imported through the
                        ' same path as a text file. It is not a PNG, so saving skips it.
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
