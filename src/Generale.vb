' Keeps the shared state and drawing routines of a label editor that shows a grid of small label
' previews, each with a hidden twin holding only its background, one working bitmap in BMP and one
' list of text records in CmbList. A preview counts as selected while its border is FixedSingle,
' and most commands act on the selected ones. Texts are drawn onto BMP(i), shown on the preview,
' cut to a circle by Crop, and recorded as semicolon-separated strings. RiscriviTesti and
' CaricaTesti can draw those strings again, and SalvaEtichetta writes them and the MyTmp images
' into a database file that CaricaSfondi and CaricaTesti read back. CreaEtichette (usually through
' ImpostaEtichette) must run before CreaBMP, CreoListe or any drawing, and the Font* globals must
' hold the wanted font before ScriviTestoLineare or ScriviTestoArco is called.
Option Explicit On
Imports System.Data.OleDb
Module Generale
    ''' <summary>
    ''' Shared connection. SalvaEtichetta replaces it with one opened on the new label file, and
    ''' CaricaPic, CaricaSfondi and CaricaTesti all expect it to be open when they run.
    ''' </summary>
    Public cn As New System.Data.OleDb.OleDbConnection
    ''' <summary>
    ''' StampanteInUso comes from ReadCfgFile. Language and ColoreSfondo come from ImpostaLingua.
    ''' ColoreSfondo is parsed with ColorTranslator.FromHtml by CreaImgBase to fill the plain
    ''' backgrounds.
    ''' </summary>
    Public StampanteInUso, Language, TipoEtichetta, ColoreSfondo As String
    ''' <summary>
    ''' Index of the preview clicked last, taken from the third field of its Tag by PictureClick;
    ''' CancellaTesti shows this preview afterwards.
    ''' </summary>
    Public NumeroAnteprima As Integer
    ''' <summary>
    ''' One list per preview. Each item is a record
    ''' "index;text;tag;font;size;style;colour;angle;x;y;L or A;step;start;radius;shadow", written
    ''' by ScriviTestoLineare and ScriviTestoArco, read back by field position in RiscriviTesti and
    ''' SalvaEtichetta.
    ''' </summary>
    Public CmbList As System.Collections.ArrayList()
    ''' <summary>
    ''' Parallel arrays with one entry per label. AnteprimaEtichetta(i) is the clickable preview
    ''' whose Tag is "row;column;index", and SoloSfondo(i) keeps the same label's background without
    ''' texts, so it can be restored or copied.
    ''' </summary>
    Public AnteprimaEtichetta(), SoloSfondo() As System.Windows.Forms.PictureBox
    Public MyPicture As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Module-wide loop counter used by most routines here. A routine that loops on it must not
    ''' call another one that also loops on it, such as CreaBMP, from inside its loop.
    ''' </summary>
    Public i As Integer
    ''' <summary>
    ''' PicSize is the side in pixels of every label bitmap and DimImgMM a size in millimetres;
    ''' ImpostaEtichette sets both from the chosen size.
    ''' </summary>
    Public PicSize, DimImgMM As Integer
    ''' <summary>
    ''' StartX and StartY are read from the third line of the config file. dX and dY are set per
    ''' size by ImpostaEtichette.
    ''' </summary>
    Public StartX, StartY, dX, dY As Single
    ''' <summary>
    ''' Used as millimetres by the label drawing routines, since they build their Font with
    ''' GraphicsUnit.Millimeter.
    ''' </summary>
    Public FontSize As Single
    ''' <summary>
    ''' Working bitmaps, one per preview, copied from the backgrounds by CreaBMP. Texts pile up on
    ''' them until they are copied again.
    ''' </summary>
    Public BMP() As Bitmap
    Public BmSingolo As Bitmap
    Public FontName As String
    Public FontColor As System.Drawing.Color
    Public FontStyle As FontStyle
    Public FontSelezionato As Font
    ''' <summary>
    ''' Arc text settings that ScrivoTesto hands to ScriviTestoArco: inset radius, start angle and
    ''' step angle, both angles in degrees.
    ''' </summary>
    Public RaggioTesto As Single
    Public AngoloInizioTesto, AngoloDivisioneTesto As Double
    ''' <summary>
    ''' Point in label pixels where the next straight text is centred. A value of 0 makes
    ''' ScriviTestoLineare use the label centre instead, and PictureClick resets both to 0.
    ''' </summary>
    Public xPic, yPic As Single
    ''' <summary>
    ''' "S" makes both text routines draw a gray copy of the text 2 px right and down before the
    ''' coloured text, as a shadow.
    ''' </summary>
    Public OmbraTesto As String

    ''' <summary>
    ''' Draws every recorded text again on the working bitmaps without adding new records. Each
    ''' record's own first field picks the bitmap and preview. The Font* globals are left holding
    ''' the last record's values.
    ''' </summary>
    Public Sub RiscriviTesti()
        ' An error moves on to the next statement, so a record that fails to convert does not stop
        ' the replay of the others.
        On Error Resume Next
        Dim k, j As Integer
        ' Each record draws with its own shadow flag; the one in use is put back after the loop.
        Dim Ombra As String = OmbraTesto
        Dim NewTxt() As String
        For k = 0 To UBound(AnteprimaEtichetta)
            For j = 0 To CmbList(k).Count - 1
                If CmbList(k).Item(j).ToString.Length > 0 Then
                    NewTxt = Split(CmbList(k).Item(j).ToString, ";")
                    FontName = NewTxt(3)
                    FontSize = NewTxt(4)
                    FontStyle = NewTxt(5)
                    FontColor = System.Drawing.ColorTranslator.FromHtml(NewTxt(6))
                    OmbraTesto = NewTxt(14)
                    ' "L" records carry their angle and position in fields 7 to 9. Arc records
                    ' carry step, start angle and radius in fields 11 to 13, and the drawing
                    ' routine is given zeros for angle and position.
                    If NewTxt(10) = "L" Then
                        ScriviTestoLineare(BMP(CInt(NewTxt(0))), NewTxt(1), CInt(NewTxt(7)), CSng(NewTxt(8)), CSng(NewTxt(9)), CInt(NewTxt(0)), False)
                    Else
                        ScriviTestoArco(BMP(CInt(NewTxt(0))), NewTxt(1), 0, 0, 0, CInt(NewTxt(0)), CInt(NewTxt(11)), CInt(NewTxt(12)), CInt(NewTxt(13)), False)
                    End If
                End If
            Next j
        Next k
        OmbraTesto = Ombra
    End Sub

    ''' <summary>
    ''' Replaces each working bitmap with a new copy of its background image, so every text drawn on
    ''' BMP so far is gone until it is drawn again. ReDim Preserve grows the array as it goes and
    ''' ends with the same upper bound as AnteprimaEtichetta.
    ''' </summary>
    Public Sub CreaBMP()
        For i = 0 To UBound(AnteprimaEtichetta)
            ReDim Preserve BMP(i)
            ' Needs the SoloSfondo image already loaded. WaitOnLoad, set in CreaEtichette, makes
            ' ImageLocation load the file synchronously.
            BMP(i) = New Bitmap(SoloSfondo(i).Image)
        Next i
    End Sub
    ''' <summary>
    ''' Gives every preview a new, empty record list, so all recorded texts are dropped.
    ''' </summary>
    Public Sub CreoListe()
        For i = 0 To UBound(AnteprimaEtichetta)
            ReDim Preserve CmbList(i)
            CmbList(i) = New System.Collections.ArrayList
        Next
    End Sub

    ''' <summary>
    ''' Stores one image file as a row of SfondoEtichetta through the shared connection, with
    ''' SoloNome as the label number. SalvaEtichetta passes the file name without ".png", which is
    ''' the preview index. On error the stream is closed and a message is shown, so the caller's
    ''' loop goes on with the next file.
    ''' </summary>
    Public Sub CaricaPic(ByVal SourceFile As String, ByVal SoloNome As String)
        Dim Stream As System.IO.FileStream = Nothing
        Try
            Stream = New System.IO.FileStream(SourceFile, System.IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read)
            Dim Reader As New System.IO.StreamReader(Stream)

            'create byte array and put the file content into the array 
            Dim Img(Stream.Length - 1) As Byte
            ' The whole file is read in one call into a buffer sized from the stream length.
            Stream.Read(Img, 0, Stream.Length)

            'create the SQL command and add the field.s values 
            Dim mySQL As String = "INSERT INTO SfondoEtichetta (Immagine,NumeroEtichetta) VALUES (?,?)"
            Dim cmd As System.Data.OleDb.OleDbCommand = New System.Data.OleDb.OleDbCommand(mySQL, cn)
            ' The command uses positional "?" placeholders, so the parameters must be added in the
            ' order of the column list; their names are not used for matching.
            cmd.Parameters.Add("@Immagine", System.Data.OleDb.OleDbType.Binary, Stream.Length).Value = Img
            cmd.Parameters.Add("@NumeroEtichetta", System.Data.OleDb.OleDbType.BSTR, Stream.Length).Value = SoloNome

            'execute the command 
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            'close all used clients 
            Stream.Close()
        Catch ex As Exception
            If Not Stream Is Nothing Then Stream.Close()
            MessageBox.Show("Error: " & ex.Message, "easyfit labelling system", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Fits the image file FileLogo into a Misura by Misura canvas at 300 dpi and saves it as
    ''' MyTmp\&lt;Indice&gt;.png. Then it pastes that result onto the base background held by Pic1
    ''' and saves again over the same file. frm "N" reads the inscribed option and boxes of
    ''' frmNuovaEtichetta; any other value uses frmModificaEtichetta. Errors are reported in a
    ''' message box and end the routine.
    ''' </summary>
    Public Sub ImgResize(ByVal Misura As Integer, ByVal FileLogo As String, ByVal Indice As Integer, ByVal Pic1 As System.Windows.Forms.PictureBox, ByVal Pic2 As System.Windows.Forms.PictureBox, ByVal frm As String)
        Try
            Dim Ratio As Double
            ' The image is copied into bm and the loaded image disposed at once. An image loaded
            ' with FromFile keeps its file open until it is disposed.
            Dim Logo As Image = System.Drawing.Bitmap.FromFile(FileLogo)
            Dim bm As New Bitmap(Logo)
            Logo.Dispose()
            Dim xWidth As Integer = Misura
            Dim yHeight As Integer = Misura
            Dim bmpOut As New Bitmap(xWidth, yHeight)
            Dim newg As Graphics = Graphics.FromImage(bmpOut)
            Dim xStart As Integer = 0
            Dim yStart As Integer = 0
            Dim NewWidth, NewHeight As Integer

            Dim d As Double
            Dim c As Double
            Dim e As Double
            Dim f As Double
            Dim bmp As Bitmap
            Dim t As Bitmap
            Dim gr As Graphics
            Dim bmp2 As Bitmap
            Dim grb As Graphics

            bmpOut.SetResolution(300, 300)

            newg.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            newg.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
            newg.CompositingQuality = Drawing2D.CompositingQuality.HighQuality

            ' Inscribed mode scales the image so that its diagonal equals PicSize, takes 15 px off
            ' each side length and centres it. For a 400 x 300 image and PicSize 200: the diagonal
            ' is 500 and d is 2.5, giving 145 x 105, drawn from (28, 48).
            If frm = "N" Then
                If frmNuovaEtichetta.chkInscritto.Checked = True Then
                    'Nuovo logica di ridimensionamento inscritto
                    c = System.Math.Sqrt(System.Math.Pow(bm.Width, 2) + System.Math.Pow(bm.Height, 2))
                    d = c / PicSize
                    xWidth = bm.Width / d
                    xWidth -= 15
                    yHeight = bm.Height / d
                    yHeight -= 15
                    NewWidth = xWidth
                    NewHeight = yHeight
                    xStart = (PicSize - NewWidth) / 2
                    yStart = (PicSize - NewHeight) / 2
                Else
                    'Vecchia logica proporzionale
                    If bm.Width < bm.Height Then
                        Ratio = CSng(bm.Width / Misura)
                        xWidth = bm.Width / Ratio
                        yHeight = bm.Height / Ratio
                        NewWidth = xWidth
                        NewHeight = yHeight
                        yStart = (Misura - NewHeight) / 2
                    Else
                        Ratio = CSng(bm.Height / Misura)
                        xWidth = bm.Width / Ratio
                        yHeight = bm.Height / Ratio
                        NewWidth = xWidth
                        NewHeight = yHeight
                        xStart = (Misura - NewWidth) / 2
                    End If

                End If
            Else
                If frmModificaEtichetta.chkInscritto.Checked = True Then
                    'Nuovo logica di ridimensionamento inscritto
                    f = System.Math.Sqrt(System.Math.Pow(bm.Width, 2) + System.Math.Pow(bm.Height, 2))
                    e = f / PicSize
                    xWidth = bm.Width / e
                    xWidth -= 15
                    yHeight = bm.Height / e
                    yHeight -= 15
                    NewWidth = xWidth
                    NewHeight = yHeight
                    xStart = (PicSize - NewWidth) / 2
                    yStart = (PicSize - NewHeight) / 2
                Else
                    'Vecchia logica proporzionale
                    If bm.Width < bm.Height Then
                        Ratio = CSng(bm.Width / Misura)
                        xWidth = bm.Width / Ratio
                        yHeight = bm.Height / Ratio
                        NewWidth = xWidth
                        NewHeight = yHeight
                        yStart = (Misura - NewHeight) / 2
                    Else
                        Ratio = CSng(bm.Height / Misura)
                        xWidth = bm.Width / Ratio
                        yHeight = bm.Height / Ratio
                        NewWidth = xWidth
                        NewHeight = yHeight
                        xStart = (Misura - NewWidth) / 2
                    End If

                End If

            End If

            ' The source is the whole bitmap and the destination the rectangle worked out above,
            ' so the draw does both the scaling and the offset.
            newg.DrawImage(bm, New Rectangle(xStart, yStart, NewWidth, NewHeight), New Rectangle(0, 0, bm.Width, bm.Height), GraphicsUnit.Pixel)
            newg.Dispose()
            bmpOut.Save(Application.StartupPath + "/MyTmp/" & Indice & ".png", Imaging.ImageFormat.Png)
            bm.Dispose()
            bmpOut.Dispose()

            ' Shifting centres the resized image on Pic1's image. For example, a box 206 px wide
            ' with Misura 200 gives (206 - 2 - 200) / 2 = 2.
            If frm = "N" Then
                'Copiare la nuova immagine al di fuori della cornice 
                Dim Shifting As Integer = (frmNuovaEtichetta.PictureBox1.Width - 2 - Misura) / 2

                ' The file just saved is loaded into the form's PictureBox2, and the next lines
                ' read it back through Pic2.Image.
                frmNuovaEtichetta.PictureBox2.ImageLocation = Application.StartupPath + "/MyTmp/" & Indice & ".png"
                'Assign the Bitmap objects to the two picturesboxes
                bmp = Pic1.Image
                t = Pic2.Image
                'Next ,for the first I'll obtain the Graphics object of the Bitmap of the first Picturebox:
                gr = Graphics.FromImage(bmp)
                'And now,here is the key point!
                gr.DrawImage(t, Shifting, Shifting)
                'And finally, dispose the Graphics
                gr.Dispose()
                bmp.Save(Application.StartupPath + "/MyTmp/" & Indice & ".png", Imaging.ImageFormat.Png)
            Else
                Dim Shifting As Integer = (frmModificaEtichetta.PictureBox1.Width - 2 - Misura) / 2

                frmModificaEtichetta.PictureBox2.ImageLocation = Application.StartupPath + "/MyTmp/" & Indice & ".png"
                'Assign the Bitmap objects to the two picturesboxes
                bmp2 = Pic1.Image
                t = Pic2.Image
                'Next ,for the first I'll obtain the Graphics object of the Bitmap of the first Picturebox:
                grb = Graphics.FromImage(bmp2)
                'And now,here is the key point!
                grb.DrawImage(t, Shifting, Shifting)
                'And finally, dispose the Graphics
                grb.Dispose()
                bmp2.Save(Application.StartupPath + "/MyTmp/" & Indice & ".png", Imaging.ImageFormat.Png)

            End If

        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "easyfit labelling system", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Creates previews 0 to Numero, so 49 makes 50 and 39 makes 40. Each preview gets a background
    ''' twin, the click handler, a Tag and a place in a five-column grid on Contenitore's Panel1,
    ''' while the twins go to Panel4. The arrays grow with ReDim Preserve.
    ''' </summary>
    Public Sub CreaEtichette(ByVal Numero As Short, ByVal Contenitore As Form)
        Dim ctrl As System.Windows.Forms.Control
        Dim gr As Graphics
        Dim i As Integer
        Try

            For i = 0 To Numero
                ReDim Preserve AnteprimaEtichetta(i)
                AnteprimaEtichetta(i) = New System.Windows.Forms.PictureBox
                ' The Tag is "row;column;index". With 50 previews a group holds 10 (i \ 10 and i
                ' Mod 10); otherwise it holds 8. Only the third part is read in this module, by
                ' PictureClick.
                If Numero = 49 Then
                    If i = 0 Then
                        AnteprimaEtichetta(i).Tag = "0;0;" & i.ToString
                    ElseIf i = 1 Then
                        AnteprimaEtichetta(i).Tag = "0;1;" & i.ToString

                    ElseIf i = 2 Then
                        AnteprimaEtichetta(i).Tag = "0;2;" & i.ToString

                    ElseIf i = 3 Then
                        AnteprimaEtichetta(i).Tag = "0;3;" & i.ToString

                    ElseIf i = 4 Then
                        AnteprimaEtichetta(i).Tag = "0;4;" & i.ToString

                    ElseIf i = 5 Then
                        AnteprimaEtichetta(i).Tag = "0;5;" & i.ToString

                    ElseIf i = 6 Then
                        AnteprimaEtichetta(i).Tag = "0;6;" & i.ToString

                    ElseIf i = 7 Then
                        AnteprimaEtichetta(i).Tag = "0;7;" & i.ToString

                    ElseIf i = 8 Then
                        AnteprimaEtichetta(i).Tag = "0;8;" & i.ToString

                    ElseIf i = 9 Then
                        AnteprimaEtichetta(i).Tag = "0;9;" & i.ToString

                    ElseIf i = 10 Then
                        AnteprimaEtichetta(i).Tag = "1;0;" & i.ToString

                    ElseIf i = 11 Then
                        AnteprimaEtichetta(i).Tag = "1;1;" & i.ToString

                    ElseIf i = 12 Then
                        AnteprimaEtichetta(i).Tag = "1;2;" & i.ToString

                    ElseIf i = 13 Then
                        AnteprimaEtichetta(i).Tag = "1;3;" & i.ToString

                    ElseIf i = 14 Then
                        AnteprimaEtichetta(i).Tag = "1;4;" & i.ToString

                    ElseIf i = 15 Then
                        AnteprimaEtichetta(i).Tag = "1;5;" & i.ToString

                    ElseIf i = 16 Then
                        AnteprimaEtichetta(i).Tag = "1;6;" & i.ToString

                    ElseIf i = 17 Then
                        AnteprimaEtichetta(i).Tag = "1;7;" & i.ToString

                    ElseIf i = 18 Then
                        AnteprimaEtichetta(i).Tag = "1;8;" & i.ToString

                    ElseIf i = 19 Then
                        AnteprimaEtichetta(i).Tag = "1;9;" & i.ToString

                    ElseIf i = 20 Then
                        AnteprimaEtichetta(i).Tag = "2;0;" & i.ToString

                    ElseIf i = 21 Then
                        AnteprimaEtichetta(i).Tag = "2;1;" & i.ToString

                    ElseIf i = 22 Then
                        AnteprimaEtichetta(i).Tag = "2;2;" & i.ToString

                    ElseIf i = 23 Then
                        AnteprimaEtichetta(i).Tag = "2;3;" & i.ToString

                    ElseIf i = 24 Then
                        AnteprimaEtichetta(i).Tag = "2;4;" & i.ToString

                    ElseIf i = 25 Then
                        AnteprimaEtichetta(i).Tag = "2;5;" & i.ToString

                    ElseIf i = 26 Then
                        AnteprimaEtichetta(i).Tag = "2;6;" & i.ToString

                    ElseIf i = 27 Then
                        AnteprimaEtichetta(i).Tag = "2;7;" & i.ToString

                    ElseIf i = 28 Then
                        AnteprimaEtichetta(i).Tag = "2;8;" & i.ToString

                    ElseIf i = 29 Then
                        AnteprimaEtichetta(i).Tag = "2;9;" & i.ToString

                    ElseIf i = 30 Then
                        AnteprimaEtichetta(i).Tag = "3;0;" & i.ToString

                    ElseIf i = 31 Then
                        AnteprimaEtichetta(i).Tag = "3;1;" & i.ToString

                    ElseIf i = 32 Then
                        AnteprimaEtichetta(i).Tag = "3;2;" & i.ToString

                    ElseIf i = 33 Then
                        AnteprimaEtichetta(i).Tag = "3;3;" & i.ToString

                    ElseIf i = 34 Then
                        AnteprimaEtichetta(i).Tag = "3;4;" & i.ToString

                    ElseIf i = 35 Then
                        AnteprimaEtichetta(i).Tag = "3;5;" & i.ToString

                    ElseIf i = 36 Then
                        AnteprimaEtichetta(i).Tag = "3;6;" & i.ToString

                    ElseIf i = 37 Then
                        AnteprimaEtichetta(i).Tag = "3;7;" & i.ToString

                    ElseIf i = 38 Then
                        AnteprimaEtichetta(i).Tag = "3;8;" & i.ToString

                    ElseIf i = 39 Then
                        AnteprimaEtichetta(i).Tag = "3;9;" & i.ToString

                    ElseIf i = 40 Then
                        AnteprimaEtichetta(i).Tag = "4;0;" & i.ToString

                    ElseIf i = 41 Then
                        AnteprimaEtichetta(i).Tag = "4;1;" & i.ToString

                    ElseIf i = 42 Then
                        AnteprimaEtichetta(i).Tag = "4;2;" & i.ToString

                    ElseIf i = 43 Then
                        AnteprimaEtichetta(i).Tag = "4;3;" & i.ToString

                    ElseIf i = 44 Then
                        AnteprimaEtichetta(i).Tag = "4;4;" & i.ToString

                    ElseIf i = 45 Then
                        AnteprimaEtichetta(i).Tag = "4;5;" & i.ToString

                    ElseIf i = 46 Then
                        AnteprimaEtichetta(i).Tag = "4;6;" & i.ToString

                    ElseIf i = 47 Then
                        AnteprimaEtichetta(i).Tag = "4;7;" & i.ToString

                    ElseIf i = 48 Then
                        AnteprimaEtichetta(i).Tag = "4;8;" & i.ToString

                    ElseIf i = 49 Then
                        AnteprimaEtichetta(i).Tag = "4;9;" & i.ToString

                    End If
                Else
                    If i = 0 Then
                        AnteprimaEtichetta(i).Tag = "0;0;" & i.ToString

                    ElseIf i = 1 Then
                        AnteprimaEtichetta(i).Tag = "0;1;" & i.ToString

                    ElseIf i = 2 Then
                        AnteprimaEtichetta(i).Tag = "0;2;" & i.ToString

                    ElseIf i = 3 Then
                        AnteprimaEtichetta(i).Tag = "0;3;" & i.ToString

                    ElseIf i = 4 Then
                        AnteprimaEtichetta(i).Tag = "0;4;" & i.ToString

                    ElseIf i = 5 Then
                        AnteprimaEtichetta(i).Tag = "0;5;" & i.ToString

                    ElseIf i = 6 Then
                        AnteprimaEtichetta(i).Tag = "0;6;" & i.ToString

                    ElseIf i = 7 Then
                        AnteprimaEtichetta(i).Tag = "0;7;" & i.ToString

                    ElseIf i = 8 Then
                        AnteprimaEtichetta(i).Tag = "1;0;" & i.ToString

                    ElseIf i = 9 Then
                        AnteprimaEtichetta(i).Tag = "1;1;" & i.ToString

                    ElseIf i = 10 Then
                        AnteprimaEtichetta(i).Tag = "1;2;" & i.ToString

                    ElseIf i = 11 Then
                        AnteprimaEtichetta(i).Tag = "1;3;" & i.ToString

                    ElseIf i = 12 Then
                        AnteprimaEtichetta(i).Tag = "1;4;" & i.ToString

                    ElseIf i = 13 Then
                        AnteprimaEtichetta(i).Tag = "1;5;" & i.ToString

                    ElseIf i = 14 Then
                        AnteprimaEtichetta(i).Tag = "1;6;" & i.ToString

                    ElseIf i = 15 Then
                        AnteprimaEtichetta(i).Tag = "1;7;" & i.ToString

                    ElseIf i = 16 Then
                        AnteprimaEtichetta(i).Tag = "2;0;" & i.ToString

                    ElseIf i = 17 Then
                        AnteprimaEtichetta(i).Tag = "2;1;" & i.ToString

                    ElseIf i = 18 Then
                        AnteprimaEtichetta(i).Tag = "2;2;" & i.ToString

                    ElseIf i = 19 Then
                        AnteprimaEtichetta(i).Tag = "2;3;" & i.ToString

                    ElseIf i = 20 Then
                        AnteprimaEtichetta(i).Tag = "2;4;" & i.ToString

                    ElseIf i = 21 Then
                        AnteprimaEtichetta(i).Tag = "2;5;" & i.ToString

                    ElseIf i = 22 Then
                        AnteprimaEtichetta(i).Tag = "2;6;" & i.ToString

                    ElseIf i = 23 Then
                        AnteprimaEtichetta(i).Tag = "2;7;" & i.ToString

                    ElseIf i = 24 Then
                        AnteprimaEtichetta(i).Tag = "3;0;" & i.ToString

                    ElseIf i = 25 Then
                        AnteprimaEtichetta(i).Tag = "3;1;" & i.ToString

                    ElseIf i = 26 Then
                        AnteprimaEtichetta(i).Tag = "3;2;" & i.ToString

                    ElseIf i = 27 Then
                        AnteprimaEtichetta(i).Tag = "3;3;" & i.ToString

                    ElseIf i = 28 Then
                        AnteprimaEtichetta(i).Tag = "3;4;" & i.ToString

                    ElseIf i = 29 Then
                        AnteprimaEtichetta(i).Tag = "3;5;" & i.ToString

                    ElseIf i = 30 Then
                        AnteprimaEtichetta(i).Tag = "3;6;" & i.ToString

                    ElseIf i = 31 Then
                        AnteprimaEtichetta(i).Tag = "3;7;" & i.ToString

                    ElseIf i = 32 Then
                        AnteprimaEtichetta(i).Tag = "4;0;" & i.ToString

                    ElseIf i = 33 Then
                        AnteprimaEtichetta(i).Tag = "4;1;" & i.ToString

                    ElseIf i = 34 Then
                        AnteprimaEtichetta(i).Tag = "4;2;" & i.ToString

                    ElseIf i = 35 Then
                        AnteprimaEtichetta(i).Tag = "4;3;" & i.ToString

                    ElseIf i = 36 Then
                        AnteprimaEtichetta(i).Tag = "4;4;" & i.ToString

                    ElseIf i = 37 Then
                        AnteprimaEtichetta(i).Tag = "4;5;" & i.ToString

                    ElseIf i = 38 Then
                        AnteprimaEtichetta(i).Tag = "4;6;" & i.ToString

                    ElseIf i = 39 Then
                        AnteprimaEtichetta(i).Tag = "4;7;" & i.ToString

                    End If
                End If

                ' Every box starts at (20, 10). The layout block below then moves all of them
                ' except the first.
                AnteprimaEtichetta(i).Location = New System.Drawing.Point(20, 10)
                AnteprimaEtichetta(i).Size = New System.Drawing.Size(50, 50)
                ' With WaitOnLoad a later ImageLocation assignment loads before returning, so Crop
                ' and CreaBMP find Image already set.
                AnteprimaEtichetta(i).WaitOnLoad = True
                ' StretchImage shows the PicSize-pixel bitmap inside the 50 x 50 box.
                AnteprimaEtichetta(i).SizeMode = PictureBoxSizeMode.StretchImage
                AnteprimaEtichetta(i).Cursor = System.Windows.Forms.Cursors.Hand
                AnteprimaEtichetta(i).BackColor = Color.Gainsboro
                AddHandler AnteprimaEtichetta(i).Click, AddressOf PictureClick

                ReDim Preserve SoloSfondo(i)
                SoloSfondo(i) = New System.Windows.Forms.PictureBox
                SoloSfondo(i).SizeMode = PictureBoxSizeMode.StretchImage
                SoloSfondo(i).WaitOnLoad = True
                SoloSfondo(i).Tag = ";"
                SoloSfondo(i).Location = New System.Drawing.Point(20, 10)
                SoloSfondo(i).Size = New System.Drawing.Size(50, 50)



                ' Only Contenitore's direct children are searched, and the panels are found by
                ' their names "Panel1" and "Panel4".
                For Each ctrl In Contenitore.Controls
                    If TypeOf ctrl Is Panel Then
                        If ctrl.Name = "Panel1" Then
                            ctrl.Controls.Add(AnteprimaEtichetta(i))

                        End If
                        If ctrl.Name = "Panel4" Then
                            ctrl.Controls.Add(SoloSfondo(i))

                        End If
                    End If
                Next

                ' The main window's Graphics is used only to read the screen DPI. Above 96 dpi,
                ' wider gaps and column offsets are used.
                gr = mdiPrincipale.CreateGraphics

                If gr.DpiX > 96 Or gr.DpiY > 96 Then
                    If Numero = 49 Then
                        ' The first group runs down the first column, each box placed below the
                        ' one before. Every later preview takes the Top of the one 10 (or 8)
                        ' places earlier and a fixed X for its column, so i = 13 at 96 dpi lands
                        ' at (80, 166): 30 + 50, and 10 + 3 × (50 + 2).
                        If i < 10 Then
                            If i <> 0 Then
                                AnteprimaEtichetta(i).Top = AnteprimaEtichetta(i - 1).Top + AnteprimaEtichetta(i).Height + 16
                            End If

                        ElseIf i = 10 Or i <= 19 Then
                            AnteprimaEtichetta(i).Location = New System.Drawing.Point(38 + AnteprimaEtichetta(i).Width, AnteprimaEtichetta(i - 10).Top)

                        ElseIf i = 19 Or i <= 29 Then
                            AnteprimaEtichetta(i).Location = New System.Drawing.Point(112 + AnteprimaEtichetta(i).Width, AnteprimaEtichetta(i - 10).Top)

                        ElseIf i = 29 Or i <= 39 Then
                            AnteprimaEtichetta(i).Location = New System.Drawing.Point(188 + AnteprimaEtichetta(i).Width, AnteprimaEtichetta(i - 10).Top)

                        ElseIf i = 39 Or i <= 49 Then
                            AnteprimaEtichetta(i).Location = New System.Drawing.Point(262 + AnteprimaEtichetta(i).Width, AnteprimaEtichetta(i - 10).Top)

                        End If

                    Else
                        If i < 8 Then
                            If i <> 0 Then
                                AnteprimaEtichetta(i).Top = AnteprimaEtichetta(i - 1).Top + AnteprimaEtichetta(i).Height + 35
                            End If

                        ElseIf i = 8 Or i <= 15 Then
                            AnteprimaEtichetta(i).Location = New System.Drawing.Point(38 + AnteprimaEtichetta(i).Width, AnteprimaEtichetta(i - 8).Top)

                        ElseIf i = 15 Or i <= 23 Then
                            AnteprimaEtichetta(i).Location = New System.Drawing.Point(112 + AnteprimaEtichetta(i).Width, AnteprimaEtichetta(i - 8).Top)

                        ElseIf i = 23 Or i <= 31 Then
                            AnteprimaEtichetta(i).Location = New System.Drawing.Point(188 + AnteprimaEtichetta(i).Width, AnteprimaEtichetta(i - 8).Top)

                        ElseIf i = 31 Or i <= 39 Then
                            AnteprimaEtichetta(i).Location = New System.Drawing.Point(262 + AnteprimaEtichetta(i).Width, AnteprimaEtichetta(i - 8).Top)

                        End If

                    End If
                Else
                    If Numero = 49 Then
                        If i < 10 Then
                            If i <> 0 Then
                                AnteprimaEtichetta(i).Top = AnteprimaEtichetta(i - 1).Top + AnteprimaEtichetta(i).Height + 2
                            End If

                        ElseIf i = 10 Or i <= 19 Then
                            AnteprimaEtichetta(i).Location = New System.Drawing.Point(30 + AnteprimaEtichetta(i).Width, AnteprimaEtichetta(i - 10).Top)

                        ElseIf i = 19 Or i <= 29 Then
                            AnteprimaEtichetta(i).Location = New System.Drawing.Point(90 + AnteprimaEtichetta(i).Width, AnteprimaEtichetta(i - 10).Top)

                        ElseIf i = 29 Or i <= 39 Then
                            AnteprimaEtichetta(i).Location = New System.Drawing.Point(150 + AnteprimaEtichetta(i).Width, AnteprimaEtichetta(i - 10).Top)

                        ElseIf i = 39 Or i <= 49 Then
                            AnteprimaEtichetta(i).Location = New System.Drawing.Point(210 + AnteprimaEtichetta(i).Width, AnteprimaEtichetta(i - 10).Top)

                        End If
                    Else
                        If i < 8 Then
                            If i <> 0 Then
                                AnteprimaEtichetta(i).Top = AnteprimaEtichetta(i - 1).Top + AnteprimaEtichetta(i).Height + 17
                            End If

                        ElseIf i = 8 Or i <= 15 Then
                            AnteprimaEtichetta(i).Location = New System.Drawing.Point(30 + AnteprimaEtichetta(i).Width, AnteprimaEtichetta(i - 8).Top)

                        ElseIf i = 15 Or i <= 23 Then
                            AnteprimaEtichetta(i).Location = New System.Drawing.Point(90 + AnteprimaEtichetta(i).Width, AnteprimaEtichetta(i - 8).Top)

                        ElseIf i = 23 Or i <= 31 Then
                            AnteprimaEtichetta(i).Location = New System.Drawing.Point(150 + AnteprimaEtichetta(i).Width, AnteprimaEtichetta(i - 8).Top)

                        ElseIf i = 31 Or i <= 39 Then
                            AnteprimaEtichetta(i).Location = New System.Drawing.Point(210 + AnteprimaEtichetta(i).Width, AnteprimaEtichetta(i - 8).Top)

                        End If

                    End If

                End If
                gr.Dispose()
            Next
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "easyfit labelling system", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' For each selected preview, shows its plain background again and crops it to a circle. Only
    ''' the display changes; BMP and CmbList are left as they are.
    ''' </summary>
    Public Sub PulisciEtichette()
        For i = 0 To UBound(AnteprimaEtichetta)
            If AnteprimaEtichetta(i).BorderStyle = BorderStyle.FixedSingle Then
                AnteprimaEtichetta(i).Image = SoloSfondo(i).Image
                Crop(i)
            End If
        Next i
    End Sub
    ''' <summary>
    ''' Gives each selected label a plain background. Its MyTmp image is deleted and written again
    ''' as a plain file, so a later save stores that. Both boxes load MyTmp\Pippo.png, which must
    ''' already exist.
    ''' </summary>
    Public Sub RimuoviSfondo()
        Try
            For i = 0 To UBound(AnteprimaEtichetta)
                If AnteprimaEtichetta(i).BorderStyle = BorderStyle.FixedSingle Then

                    If System.IO.File.Exists(Application.StartupPath + "\MyTmp\" & i & ".png") Then
                        Kill(Application.StartupPath + "\MyTmp\" & i & ".png")
                    End If
                    If System.IO.File.Exists(Application.StartupPath + "\MyTmp\" & i & ".pnz") Then
                        Kill(Application.StartupPath + "\MyTmp\" & i & ".pnz")
                    End If
                    CreaImgBase(PicSize, i)
                    AnteprimaEtichetta(i).ImageLocation = Application.StartupPath + "/MyTmp/Pippo.png"
                    SoloSfondo(i).ImageLocation = Application.StartupPath + "/MyTmp/Pippo.png"
                    Crop(i)
                End If
            Next i
            ' Copies the working bitmaps again from the backgrounds for every label, not just the
            ' selected ones. Any text already drawn on them is gone until it is drawn again, while
            ' CmbList still holds its records.
            CreaBMP()

        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "easyfit labelling system", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Takes previews 0 to Numero off the two panels. The arrays and their objects are left in
    ''' place.
    ''' </summary>
    Public Sub RimuoviEtichette(ByVal Numero As Integer, ByVal p1 As Panel, ByVal p2 As Panel)
        For i = 0 To Numero
            p1.Controls.Remove(AnteprimaEtichetta(i))
            p2.Controls.Remove(SoloSfondo(i))
        Next
    End Sub

    ''' <summary>
    ''' Replaces the preview's image with a copy clipped to the ellipse that fills it. Pixels
    ''' outside the ellipse stay transparent in the new bitmap. The image given in (often BMP(i)) is
    ''' not changed, so the working bitmaps stay square and only the display is round.
    ''' </summary>
    Public Sub Crop(ByVal Numero As Integer)
        Try
            If Not AnteprimaEtichetta(Numero).Image Is Nothing Then
                Dim b As New Bitmap(AnteprimaEtichetta(Numero).Image.Width, AnteprimaEtichetta(Numero).Image.Height)
                Dim g As Graphics = Graphics.FromImage(b)

                Dim gp As New Drawing2D.GraphicsPath()
                gp.AddEllipse(0, 0, AnteprimaEtichetta(Numero).Image.Width, AnteprimaEtichetta(Numero).Image.Height)

                g.SetClip(gp)
                g.DrawImage(AnteprimaEtichetta(Numero).Image, 0, 0, AnteprimaEtichetta(Numero).Image.Width, AnteprimaEtichetta(Numero).Image.Height)


                AnteprimaEtichetta(Numero).Image = b
                g.Dispose()
                AnteprimaEtichetta(Numero).Invalidate()

            End If
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "easyfit labelling system", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Click handler of every preview. It toggles the selection border and, on selecting, shows the
    ''' preview's image in the window's large preview.
    ''' </summary>
    Public Sub PictureClick(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim ctrl As Control
        Dim frm As Form
        Dim find As Boolean

        ' Resetting the stored point means the next text goes to the label centre unless a click
        ' on the large preview sets a point again.
        xPic = 0
        yPic = 0

        MyPicture = CType(sender, PictureBox)
        ctrl = MyPicture

        Dim NewTxt() As String
        NewTxt = Split(MyPicture.Tag.ToString, ";")

        ' Climbs parent by parent from the preview until the parent is a Form. picReale is then
        ' looked for among that form's direct controls.
        Do Until find = True
            If TypeOf ctrl.Parent Is Form Then
                find = True
                ctrl = ctrl.Parent
            Else
                ctrl = ctrl.Parent
            End If

        Loop

        frm = CType(ctrl, Form)
        ' Set on every click, whether the preview is being selected or deselected.
        NumeroAnteprima = CInt(NewTxt(2))

        Dim ctrl2 As Control
        If MyPicture.BorderStyle = BorderStyle.None Then
            MyPicture.BorderStyle = BorderStyle.FixedSingle

            For Each ctrl2 In frm.Controls
                If ctrl2.Name = "picReale" Then
                    CType(ctrl2, PictureBox).Image = MyPicture.Image
                End If
            Next

        Else
            MyPicture.BorderStyle = BorderStyle.None

        End If

    End Sub

    ''' <summary>
    ''' Draws Txt straight onto FileImg, centred on (x, y) in pixels and turned by Ang, then shows
    ''' and crops it on preview Posizione. With Aggiungi it also adds a record to
    ''' CmbList(Posizione). RiscriviTesti passes False so replays are not recorded twice.
    ''' </summary>
    Public Sub ScriviTestoLineare(ByVal FileImg As Bitmap, ByVal Txt As String, ByVal Ang As Integer, ByVal x As Single, ByVal y As Single, ByVal Posizione As Integer, ByVal Aggiungi As Boolean)
        Try
            Dim Angolo As Integer
            Dim Font1 As New Font(FontName, FontSize, FontStyle, GraphicsUnit.Millimeter)
            Dim sFormat As New StringFormat()
            sFormat.Alignment = StringAlignment.Center
            ' A zero coordinate means the centre, so PicSize 200 gives 100. The value stored in
            ' the record is this defaulted one.
            If x = 0 Then
                x = PicSize / 2
            End If
            If y = 0 Then
                y = PicSize / 2
            End If
            Dim g As Graphics = Graphics.FromImage(FileImg)
            Dim sz As SizeF = g.MeasureString(Txt, Font1)
            ' The text is centred across the origin and drawn downward from it. Moving the origin
            ' half the text height toward the text's top puts (x, y) at its middle for each of the
            ' four turns. Any other Ang leaves Angolo 0 and no move, so the text is centred on the
            ' bitmap's top-left corner.
            If Ang = 0 Then
                g.TranslateTransform(x, y - sz.Height / 2)
                Angolo = 0
            ElseIf Ang = 90 Then
                g.TranslateTransform(x + sz.Height / 2, y)
                Angolo = 90
            ElseIf Ang = -90 Then
                g.TranslateTransform(x - sz.Height / 2, y)
                Angolo = -90
            ElseIf Ang = -180 Then
                g.TranslateTransform(x, y + sz.Height / 2)
                Angolo = -180
            End If
            g.RotateTransform(0)
            g.RotateTransform(Angolo)

            'Scrive la stringa con una tonalit di grigio per l'ombreggiatura
            g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAliasGridFit
            If OmbraTesto = "S" Then
                Dim myBrush3 As New SolidBrush(Drawing.Color.Gray)
                ' Drawn before the coloured text and in the same turned coordinates, so the gray
                ' shadow lies under it, shifted 2 units along the text's own axes.
                g.DrawString(Txt, Font1, myBrush3, 2, 2, sFormat)
                myBrush3.Dispose()
            End If

            Dim myBrush As New SolidBrush(FontColor)
            'Scrive la stringa con il colore scelto
            g.DrawString(Txt, Font1, myBrush, 0, 0, sFormat)
            g.ResetTransform()
            g.Dispose()
            myBrush.Dispose()
            Font1.Dispose()
            sFormat.Dispose()

            ' The preview is given the working bitmap itself. Crop then replaces it with a round
            ' copy.
            AnteprimaEtichetta(Posizione).Image = FileImg
            If Aggiungi = True Then
                Dim TipoCarattere() As String
                TipoCarattere = Split(SoloSfondo(Posizione).Tag.ToString, ";")
                CmbList(Posizione).Add(Posizione.ToString & ";" & Txt & ";" & TipoCarattere(0) & ";" & FontName & ";" & FontSize & ";" & FontStyle & ";" & Drawing.ColorTranslator.ToHtml(FontColor) & ";" & Angolo & ";" & x & ";" & y & ";L;0;0;0;" & OmbraTesto)
            End If
            ' The round image that Crop leaves on the preview is what goes to frmNuovaEtichetta's
            ' large preview, whichever window called.
            Crop(Posizione)
            'Copiare limmagine disegnata in pic1 dentro il picturebox della finestra FrmNuovaEtichetta
            frmNuovaEtichetta.picReale.Image = AnteprimaEtichetta(Posizione).Image

        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "easyfit labelling system", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Lays Txt out one character at a time around a circle whose radius is PicSize / 2 minus
    ''' Raggio. Angles run clockwise from the top, start one step past totAngle and grow by SegAngle
    ''' per character. Each character is turned by its angle so it stands along the circle. The
    ''' record keeps the start angle as given, in totAngle2, since totAngle changes in the loop.
    ''' </summary>
    Public Sub ScriviTestoArco(ByVal FileImg As Bitmap, ByVal Txt As String, ByVal Ang As Integer, ByVal x As Single, ByVal y As Single, ByVal Posizione As Integer, ByVal SegAngle As Double, ByVal totAngle As Double, ByVal Raggio As Single, ByVal Aggiungi As Boolean)

        Try
            Dim totAngle2 As Double
            Dim px, py As Single
            Dim NuovoPunto, Angle2 As Double
            Dim RaggioCircolo As Single
            Dim str As String
            Dim i As Integer
            Dim strFormat As StringFormat
            Dim Font1 As New Font(FontName, FontSize, FontStyle, GraphicsUnit.Millimeter)
            strFormat = New StringFormat
            strFormat.Alignment = StringAlignment.Center
            totAngle2 = totAngle
            Angle2 = totAngle
            ' The centre comes out as RaggioCircolo + Raggio, which is PicSize / 2 while Raggio is
            ' not larger than that.
            RaggioCircolo = Math.Abs((PicSize / 2) - Raggio)
            Dim g As Graphics = Graphics.FromImage(FileImg)

            g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAliasGridFit

            ' With PicSize 200, Raggio 20, totAngle -30 and SegAngle 10, the first character sits
            ' at -20 degrees: px = 80 + 80 × sin(-20°) + 20 ≈ 72.6, and py = 80 - 80 × cos(-20°) +
            ' 20 ≈ 24.8.
            For i = 0 To Len(Txt)
                str = Mid(Txt, i + 1, 1)

                totAngle += SegAngle
                NuovoPunto = (Math.PI * totAngle) / 180
                px = RaggioCircolo + (RaggioCircolo * Math.Sin(NuovoPunto)) + Raggio
                py = RaggioCircolo - (RaggioCircolo * Math.Cos(NuovoPunto)) + Raggio
                g.TranslateTransform(px, py)
                g.RotateTransform(0)
                g.RotateTransform(totAngle)
                If OmbraTesto = "S" Then
                    Dim myBrush3 As New SolidBrush(Drawing.Color.Gray)
                    g.DrawString(str, Font1, myBrush3, 2, 2, strFormat)
                    myBrush3.Dispose()
                End If
                Dim myBrush As New SolidBrush(FontColor)
                g.DrawString(str, Font1, myBrush, 0, 0, strFormat)
                ' The transform is reset after every character so that each one is placed from the
                ' bitmap origin again.
                g.ResetTransform()
                myBrush.Dispose()
            Next
            g.Dispose()
            Font1.Dispose()
            strFormat.Dispose()
            AnteprimaEtichetta(Posizione).Image = FileImg
            If Aggiungi = True Then
                Dim TipoCarattere() As String
                TipoCarattere = Split(SoloSfondo(Posizione).Tag.ToString, ";")
                CmbList(Posizione).Add(Posizione.ToString & ";" & Txt & ";" & TipoCarattere(0) & ";" & FontName & ";" & FontSize & ";" & FontStyle & ";" & _
                                        Drawing.ColorTranslator.ToHtml(FontColor) & ";" & Ang & ";" & x & ";" & y & ";A;" & SegAngle & ";" & totAngle2 & ";" & Raggio & ";" & OmbraTesto)
            End If
            Crop(Posizione)
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "easyfit labelling system", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Reads a settings file of at most three lines: the second gives the printer and the third
    ''' "StartX;StartY". A fourth line runs past the three-slot array, and the error is reported in
    ''' a message.
    ''' </summary>
    Public Sub ReadCfgFile(ByVal FileName As String)
        Dim sr As System.IO.StreamReader = Nothing
        Try
            Dim line(2) As String
            Dim i As Integer
            i = 0
            sr = New System.IO.StreamReader(FileName)
            Dim NewLine() As String

            Do Until sr.EndOfStream
                line(i) = sr.ReadLine
                i += 1
            Loop

            StampanteInUso = line(1)
            NewLine = Split(line(2), ";")
            StartX = NewLine(0)
            StartY = NewLine(1)
            sr.Close()
            sr.Dispose()
        Catch ex As Exception
            If Not sr Is Nothing Then sr.Close()
            MessageBox.Show("Error: " & ex.Message, "easyfit labelling system", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Writes a px by px image filled with ColoreSfondo at 300 dpi to MyTmp\&lt;NomeFile&gt;.png.
    ''' It is used for the shared base image and for the plain background of one label.
    ''' </summary>
    Public Sub CreaImgBase(ByVal px As Integer, ByVal NomeFile As String)
        Try
            Dim xWidth As Integer = px
            Dim yHeight As Integer = px
            Dim bmpOut As New Bitmap(xWidth, yHeight)
            Dim newg As Graphics = Graphics.FromImage(bmpOut)

            Dim j, k As Integer

            bmpOut.SetResolution(300, 300)

            For j = 0 To xWidth - 1
                For k = 0 To yHeight - 1
                    ' The colour string is parsed again for every pixel, and each pixel is set one
                    ' by one.
                    bmpOut.SetPixel(j, k, Drawing.ColorTranslator.FromHtml(ColoreSfondo))
                Next k
            Next j

            bmpOut.Save(Application.StartupPath + "/MyTmp/" & NomeFile & ".png", Imaging.ImageFormat.Png)

            bmpOut.Dispose()

        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "easyfit labelling system", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Sets up the preview grid and sizes for one size code. "20", "25", "32" and "40" make 50
    ''' labels of 165, 200, 236 or 272 px; "50" and "63" make 40 labels of 319 or 366 px. Every
    ''' preview starts on the plain base image, cropped round. Any other code creates nothing.
    ''' </summary>
    Public Sub ImpostaEtichette(ByVal MisuraValvola As String, ByVal p1 As System.Windows.Forms.PictureBox, ByVal frm As Form)
        Try
            If MisuraValvola = "20" Then
                CreaEtichette(49, frm)
                dX = 42
                dY = 29
                PicSize = 165
                CreaImgBase(PicSize, "Pippo")
                p1.ImageLocation = Application.StartupPath + "/MyTmp/Pippo.png"
                DimImgMM = 14

                For i = 0 To 49
                    AnteprimaEtichetta(i).ImageLocation = Application.StartupPath + "/MyTmp/Pippo.png"
                    SoloSfondo(i).ImageLocation = Application.StartupPath + "/MyTmp/Pippo.png"
                    Crop(i)
                Next i
            End If
            If MisuraValvola = "25" Then
                CreaEtichette(49, frm)
                dX = 42
                dY = 29
                PicSize = 200
                CreaImgBase(PicSize, "Pippo")
                p1.ImageLocation = Application.StartupPath + "/MyTmp/Pippo.png"
                DimImgMM = 17

                For i = 0 To 49
                    AnteprimaEtichetta(i).ImageLocation = Application.StartupPath + "/MyTmp/Pippo.png"
                    SoloSfondo(i).ImageLocation = Application.StartupPath + "/MyTmp/Pippo.png"
                    Crop(i)
                Next i
            End If
            If MisuraValvola = "32" Then
                CreaEtichette(49, frm)
                dX = 42
                dY = 29
                PicSize = 236
                CreaImgBase(PicSize, "Pippo")
                p1.ImageLocation = Application.StartupPath + "/MyTmp/Pippo.png"
                DimImgMM = 22

                For i = 0 To 49
                    AnteprimaEtichetta(i).ImageLocation = Application.StartupPath + "/MyTmp/Pippo.png"
                    SoloSfondo(i).ImageLocation = Application.StartupPath + "/MyTmp/Pippo.png"
                    Crop(i)
                Next i
            End If
            If MisuraValvola = "40" Then
                CreaEtichette(49, frm)
                dX = 42
                dY = 29
                PicSize = 272
                CreaImgBase(PicSize, "Pippo")
                p1.ImageLocation = Application.StartupPath + "/MyTmp/Pippo.png"
                DimImgMM = 23

                For i = 0 To 49
                    AnteprimaEtichetta(i).ImageLocation = Application.StartupPath + "/MyTmp/Pippo.png"
                    SoloSfondo(i).ImageLocation = Application.StartupPath + "/MyTmp/Pippo.png"
                    Crop(i)
                Next i
            End If
            If MisuraValvola = "50" Then
                CreaEtichette(39, frm)
                dX = 40
                dY = 35
                PicSize = 319
                CreaImgBase(PicSize, "Pippo")
                p1.ImageLocation = Application.StartupPath + "/MyTmp/Pippo.png"
                DimImgMM = 27

                For i = 0 To 39
                    AnteprimaEtichetta(i).ImageLocation = Application.StartupPath + "/MyTmp/Pippo.png"
                    SoloSfondo(i).ImageLocation = Application.StartupPath + "/MyTmp/Pippo.png"
                    Crop(i)
                Next i
            End If
            If MisuraValvola = "63" Then
                CreaEtichette(39, frm)
                dX = 40
                dY = 35
                PicSize = 366
                CreaImgBase(PicSize, "Pippo")
                p1.ImageLocation = Application.StartupPath + "/MyTmp/Pippo.png"
                DimImgMM = 31

                For i = 0 To 39
                    AnteprimaEtichetta(i).ImageLocation = Application.StartupPath + "/MyTmp/Pippo.png"
                    SoloSfondo(i).ImageLocation = Application.StartupPath + "/MyTmp/Pippo.png"
                    Crop(i)
                Next i
            End If
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "easyfit labelling system", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the language name and background colour as two lines of els.cfg. The path is
    ''' relative, so the file lands in the current directory, not the program folder.
    ''' </summary>
    Public Sub ScriviLingua(ByVal Lingua As String, ByVal Colore As String)
        Try
            Dim sw As New System.IO.StreamWriter("els.cfg", False)
            sw.WriteLine(Lingua)
            sw.WriteLine(Colore)
            sw.Close()

        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "easyfit labelling system", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Reads back the two lines written by ScriviLingua, in the same order, from the same relative
    ''' path.
    ''' </summary>
    Public Sub ImpostaLingua()
        Try
            Dim sr As New System.IO.StreamReader("els.cfg")
            Language = sr.ReadLine
            ColoreSfondo = sr.ReadLine
            sr.Close()
            sr.Dispose()
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "easyfit labelling system", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the text for ID from MyLanguage\&lt;Language&gt;.lng, whose lines are "ID=text". The
    ''' whole file is read, so a repeated ID gives its last value. An ID not found gives "". Text
    ''' after a second "=" is lost, since "ab=cd=ef" gives "cd".
    ''' </summary>
    Public Function LeggiLingua(ByVal ID As String) As String
        LeggiLingua = ""
        Try
            Dim NewLine() As String
            Dim VocePannello As String
            Dim TestoPannello As String

            Dim sr As New System.IO.StreamReader(Application.StartupPath + "\MyLanguage\" & Language & ".lng")
            Do Until sr.EndOfStream
                Dim line1 As String
                line1 = sr.ReadLine
                NewLine = Split(line1, "=")
                If line1.Contains("=") Then
                    VocePannello = NewLine(0)
                    TestoPannello = NewLine(1)
                    If VocePannello = ID Then
                        LeggiLingua = TestoPannello
                    End If
                End If
            Loop
            sr.Close()


        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "easyfit labelling system", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Function

    ''' <summary>
    ''' Writes els.tps with a single fixed line, replacing any earlier file.
    ''' </summary>
    Public Sub CreaTips()
        Try
            Dim sw As New System.IO.StreamWriter("els.tps", False)
            sw.WriteLine("Super Pippo")
            sw.Close()

        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "easyfit labelling system", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Public Sub PulisciCartella()

        Dim conteggio As Integer
        conteggio = System.IO.Directory.GetFiles(Application.StartupPath + "\MyTmp\").Length
        If conteggio > 0 Then
            ' Kill with a wildcard raises an error when nothing matches, hence the count taken
            ' first.
            Kill(Application.StartupPath + "\MyTmp\*.*")

        End If

    End Sub

    ''' <summary>
    ''' True at the first selected preview. Otherwise the function returns its default False, also
    ''' after an error such as an empty preview array, which is why callers test for Nothing first.
    ''' </summary>
    Public Function ChkEtichetteSelezionate() As Boolean
        Try
            For i = 0 To UBound(AnteprimaEtichetta)
                If AnteprimaEtichetta(i).BorderStyle = BorderStyle.FixedSingle Then
                    ChkEtichetteSelezionate = True
                    Exit Function
                End If
            Next i
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "easyfit labelling system", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    ''' <summary>
    ''' Reads a text file and writes its lines, in order, as centred straight text on the selected
    ''' labels, one line per label in preview order. Lines beyond the number of selected labels are
    ''' ignored, and labels beyond the number of lines get nothing.
    ''' </summary>
    Public Sub ImportaFile(ByVal NomeFile As String)
        Try
            Dim ImportArray As New System.Collections.ArrayList
            Dim ArraySize As Integer = System.IO.File.ReadAllLines(NomeFile).Length - 1

            ' The bar's top value is the last line index, so Value = i never goes past it. An
            ' empty file gives 0.
            mdiPrincipale.ToolStripProgressBar1.Maximum = Math.Max(ArraySize, 0)

            Dim NumeroRecord As Integer
            i = 0
            Dim sr As New System.IO.StreamReader(NomeFile)
            Do Until sr.EndOfStream
                'Mostro lo stato di avanzamento dellelaborazione 
                mdiPrincipale.ToolStripProgressBar1.Value = i
                Dim line As String
                line = sr.ReadLine
                ImportArray.Add(line)
                i += 1
            Loop
            sr.Close()
            NumeroRecord = 0
            For i = 0 To UBound(AnteprimaEtichetta)
                If AnteprimaEtichetta(i).BorderStyle = BorderStyle.FixedSingle Then
                    If NumeroRecord < ImportArray.Count Then
                        ScriviTestoLineare(BMP(i), ImportArray.Item(NumeroRecord).ToString, 0, 0, 0, i, True)
                        NumeroRecord += 1
                    End If
                End If
            Next i
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "easyfit labelling system", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Disables toolbar buttons according to ID, then the File and Tools menus for any ID. The New
    ''' button stays on for 1, Open for 2, Edit for 3 and Cfg for 4; 5 turns all five buttons off.
    ''' AttivoMenu turns everything back on.
    ''' </summary>
    Public Sub DisattivoMenu(ByVal ID As Integer)
        If ID = 1 Then
            'Disabilita pulsanti barra toolbar 
            mdiPrincipale.OpenToolStripButton.Enabled = False
            mdiPrincipale.LoadLabelToolStripMenuItem.Enabled = False
            mdiPrincipale.EditStripButton.Enabled = False
            mdiPrincipale.EditLabelToolStripMenuItem.Enabled = False
            mdiPrincipale.CfgStripButton.Enabled = False
        ElseIf ID = 2 Then
            'Disabilita pulsanti barra toolbar 
            mdiPrincipale.NewToolStripButton.Enabled = False
            mdiPrincipale.NewLabelToolStripMenuItem.Enabled = False
            mdiPrincipale.EditStripButton.Enabled = False
            mdiPrincipale.EditLabelToolStripMenuItem.Enabled = False
            mdiPrincipale.CfgStripButton.Enabled = False
        ElseIf ID = 3 Then
            'Disabilita pulsanti barra toolbar 
            mdiPrincipale.NewToolStripButton.Enabled = False
            mdiPrincipale.OpenToolStripButton.Enabled = False
            mdiPrincipale.LoadLabelToolStripMenuItem.Enabled = False
            mdiPrincipale.CfgStripButton.Enabled = False
        ElseIf ID = 4 Then
            'Disabilita pulsanti barra toolbar 
            mdiPrincipale.OpenToolStripButton.Enabled = False
            mdiPrincipale.LoadLabelToolStripMenuItem.Enabled = False
            mdiPrincipale.EditStripButton.Enabled = False
            mdiPrincipale.EditLabelToolStripMenuItem.Enabled = False
            mdiPrincipale.NewToolStripButton.Enabled = False
        ElseIf ID = 5 Then
            'Disabilita pulsanti barra toolbar 
            mdiPrincipale.OpenToolStripButton.Enabled = False
            mdiPrincipale.LoadLabelToolStripMenuItem.Enabled = False
            mdiPrincipale.EditStripButton.Enabled = False
            mdiPrincipale.EditLabelToolStripMenuItem.Enabled = False
            mdiPrincipale.NewToolStripButton.Enabled = False
            mdiPrincipale.CfgStripButton.Enabled = False

        End If
        mdiPrincipale.FileToolStripMenuItem.Enabled = False
        mdiPrincipale.ToolsToolStripMenuItem.Enabled = False
    End Sub

    Public Sub AttivoMenu()
        'Attivo pulsanti barra toolbar 
        mdiPrincipale.NewToolStripButton.Enabled = True
        mdiPrincipale.OpenToolStripButton.Enabled = True
        mdiPrincipale.EditStripButton.Enabled = True
        mdiPrincipale.NewLabelToolStripMenuItem.Enabled = True
        mdiPrincipale.LoadLabelToolStripMenuItem.Enabled = True
        mdiPrincipale.EditLabelToolStripMenuItem.Enabled = True
        mdiPrincipale.FileToolStripMenuItem.Enabled = True
        mdiPrincipale.ToolsToolStripMenuItem.Enabled = True
        mdiPrincipale.CfgStripButton.Enabled = True

    End Sub

    ''' <summary>
    ''' Draws the drag rectangle from startPoint to endpoint, both in screen coordinates, after
    ''' erasing the one drawn before. The frame is reversible, so drawing it twice removes it.
    ''' </summary>
    Public Sub DisegnaSelezione(ByRef theRectangle As Rectangle, ByVal startPoint As Point, ByVal endpoint As Point, ByVal Colore As Color)
        ControlPaint.DrawReversibleFrame(theRectangle, Colore, FrameStyle.Dashed)
        ' Ordering the corners gives a positive size whichever way the mouse moved. From (100, 50)
        ' to (60, 80) the rectangle is (60, 50, 40, 30).
        theRectangle = New Rectangle(Math.Min(startPoint.X, endpoint.X), Math.Min(startPoint.Y, endpoint.Y), Math.Abs(endpoint.X - startPoint.X), Math.Abs(endpoint.Y - startPoint.Y))
        ControlPaint.DrawReversibleFrame(theRectangle, Colore, FrameStyle.Dashed)
    End Sub

    ''' <summary>
    ''' Ends a drag: the rectangle is erased and every preview that it touches gets the
    ''' FixedSingle border that marks a selected label.
    ''' </summary>
    Public Sub SelezionaRettangolo(ByVal theRectangle As Rectangle, ByVal Colore As Color)
        ' Drawing the last frame again removes it from the screen.
        ControlPaint.DrawReversibleFrame(theRectangle, Colore, FrameStyle.Dashed)
        If Not AnteprimaEtichetta Is Nothing Then
            For i = 0 To UBound(AnteprimaEtichetta)
                ' Compared in screen coordinates, like the rectangle. Previews are only added to
                ' the selection here, never taken out.
                If theRectangle.IntersectsWith(AnteprimaEtichetta(i).RectangleToScreen(AnteprimaEtichetta(i).ClientRectangle)) Then
                    AnteprimaEtichetta(i).BorderStyle = BorderStyle.FixedSingle
                End If
            Next i
        End If
    End Sub

    ''' <summary>
    ''' Loads ImgDaCaricare into every selected preview, meaning every preview with a FixedSingle
    ''' border. Temp files are named by label index, so label 3 uses MyTmp\3.png. The boxes are the
    ''' calling window's, and frm is passed on to ImgResize: "N" for frmNuovaEtichetta, "M" for
    ''' frmModificaEtichetta.
    ''' </summary>
    Public Sub CaricaImg(ByVal ImgDaCaricare As String, ByVal PictureBox1 As System.Windows.Forms.PictureBox, ByVal PictureBox2 As System.Windows.Forms.PictureBox, ByVal picReale As System.Windows.Forms.PictureBox, ByVal frm As String)
        Try
            ' The bar runs from 0 to the last index, matching Value = i in the loop below.
            mdiPrincipale.ToolStripProgressBar1.Maximum = UBound(AnteprimaEtichetta)

            For i = 0 To UBound(AnteprimaEtichetta)
                ' Old images of the selected labels are deleted first; ImgResize writes new ones
                ' under the same names.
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
            Application.DoEvents()

            mdiPrincipale.ToolStripProgressBar1.Visible = True

            For i = 0 To UBound(AnteprimaEtichetta)
                mdiPrincipale.ToolStripProgressBar1.Value = i
                'controllo se la label è selezionata (bordo nero)
                If AnteprimaEtichetta(i).BorderStyle = BorderStyle.FixedSingle Then
                    'se è selezionata ci carico l'immagine dentro
                    ImgResize(PicSize, ImgDaCaricare, i, PictureBox1, PictureBox2, frm)
                    AnteprimaEtichetta(i).ImageLocation = Application.StartupPath & "/MyTmp/" & i & ".png"
                    SoloSfondo(i).ImageLocation = Application.StartupPath & "/MyTmp/" & i & ".png"
                    'Faccio il crop dell'immagine per passarci sopra il testo
                    Crop(i)
                    ' The large preview ends up on the last selected label.
                    picReale.Image = AnteprimaEtichetta(i).Image
                End If
            Next

            ' The new backgrounds are copied into the working bitmaps, and then every recorded
            ' text is drawn again on them. Texts therefore survive a background change, and this
            ' order must be kept.
            CreaBMP()
            RiscriviTesti()

            mdiPrincipale.ToolStripProgressBar1.Visible = False

        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "easyfit labelling system", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Does nothing when no previews exist. At least one label must be selected. The chosen file
    ''' is kept in the window's ImgDaCaricare and loaded with CaricaImg.
    ''' </summary>
    Public Sub CaricaImmagine(ByVal OpenFileDialog1 As System.Windows.Forms.OpenFileDialog, ByRef ImgDaCaricare As String, ByVal PictureBox1 As System.Windows.Forms.PictureBox, ByVal PictureBox2 As System.Windows.Forms.PictureBox, ByVal picReale As System.Windows.Forms.PictureBox, ByVal frm As String)
        Try
            If Not AnteprimaEtichetta Is Nothing Then
                If ChkEtichetteSelezionate() = False Then
                    MessageBox.Show(LeggiLingua("6009"), "easyfit labelling system", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                With OpenFileDialog1
                    ' Only these five image types are offered, and the name is cleared so the
                    ' dialog opens empty.
                    .Filter = "JPG (*.jpg)|*.jpg|PNG (*.png)|*.png|TIF (*.tif)|*.tif|GIF (*.gif)|*.gif|BMP (*.bmp)|*.bmp"
                    .FileName = ""
                End With

                If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    Application.DoEvents()
                    ImgDaCaricare = OpenFileDialog1.FileName
                    CaricaImg(ImgDaCaricare, PictureBox1, PictureBox2, picReale, frm)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "easyfit labelling system", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Try
        End Try
    End Sub

    ''' <summary>
    ''' Escape takes the selection off every preview.
    ''' </summary>
    Public Sub TastoEsc(ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Escape Then
            If Not AnteprimaEtichetta Is Nothing Then
                For i = 0 To UBound(AnteprimaEtichetta)
                    AnteprimaEtichetta(i).BorderStyle = BorderStyle.None
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets the text font back to lblDatiFont's designer font in black, and shows it.
    ''' </summary>
    Public Sub FontPredefinito(ByVal lblDatiFont As System.Windows.Forms.Label, ByVal Panel3 As System.Windows.Forms.Panel, ByVal txtEtichetta As System.Windows.Forms.TextBox)
        'Imposto il font di default e il colore nero
        FontName = lblDatiFont.Font.Name
        FontSize = lblDatiFont.Font.Size
        FontStyle = lblDatiFont.Font.Style
        FontColor = Color.Black

        'Visualizzo dati del font
        lblDatiFont.Font = New Font(FontName, 8, FontStyle)
        lblDatiFont.Text = FontName & "," & Math.Round(FontSize, 0)
        Panel3.BackColor = FontColor
        txtEtichetta.ForeColor = FontColor
    End Sub

    'Scelgo e visualizzo il font che si vuole usare
    Public Sub ScegliFont(ByVal FontDialog1 As System.Windows.Forms.FontDialog, ByVal lblDatiFont As System.Windows.Forms.Label, ByVal Panel3 As System.Windows.Forms.Panel, ByVal txtEtichetta As System.Windows.Forms.TextBox)
        'abilito la possibilità di scegliere i colori
        FontDialog1.ShowColor = True
        If (FontDialog1.ShowDialog() = DialogResult.OK) Then
            'Carichiamo le scelte dell'utente nelle variabili globali
            FontName = FontDialog1.Font.Name
            FontSize = FontDialog1.Font.Size
            FontStyle = FontDialog1.Font.Style
            FontColor = FontDialog1.Color

            'Visualizzo dati del font
            lblDatiFont.Font = New Font(FontName, 8, FontStyle)
            lblDatiFont.Text = FontName & "," & Math.Round(FontSize, 0)
            Panel3.BackColor = FontColor
            txtEtichetta.ForeColor = FontColor
        End If
    End Sub

    ''' <summary>
    ''' Writes the label held in the previews to NomeFile, a full path: a fresh copy of etim.dll,
    ''' then the six settings given, every text of CmbList and every PNG of MyTmp but the base
    ''' image. Errors are not caught here, so the caller's message reports them.
    ''' </summary>
    Public Sub SalvaEtichetta(ByVal NomeFile As String, ByVal DimensioneValvola As String, ByVal NumeroEtichette As String, ByVal InterasseEtichette As String, ByVal SpostamentoX As String, ByVal SpostamentoY As String, ByVal TipoValvola As String)
        'Copio etim.dll in MyLabel e lo rinomino col nome della etichetta (NomeFile)
        FileCopy(Application.StartupPath & "\etim.dll", NomeFile)

        'Carico e apro il database    
        cn = New Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & NomeFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
        ' The shared connection now points at this file; CaricaPic below also uses it, so it must
        ' stay open until the images are stored.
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
        Comando.Parameters.AddWithValue("?", DimensioneValvola)
        Comando.Parameters.AddWithValue("?", NumeroEtichette)
        Comando.Parameters.AddWithValue("?", InterasseEtichette)
        Comando.Parameters.AddWithValue("?", SpostamentoX)
        Comando.Parameters.AddWithValue("?", SpostamentoY)
        Comando.Parameters.AddWithValue("?", TipoValvola)
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        'Applico le impostazioni relative al testo 
        For i As Integer = 0 To UBound(AnteprimaEtichetta)
            For k As Integer = 0 To CmbList(i).Count - 1
                If CmbList(i).Item(k).ToString.Length > 0 Then
                    Dim parts() As String = Split(CmbList(i).Item(k).ToString, ";")
                    Comando.Connection = cn
                    Comando.CommandText = "INSERT INTO DatiEtichetta (NumeroEtichetta,NomeFont,DimensioneFont,StileFont,ColoreFont,AngoloFont,X,Y,TipoScritta,TestoEtichetta,IC,AngoloDiviso,AngoloTotale,Raggio,Ombra) VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
                    ' The same command object is reused, so the six parameters of the settings
                    ' insert and those of the previous record must be cleared first.
                    Comando.Parameters.Clear()
                    ' Record fields go in by position: 0 is the label number, 3 to 10 the font,
                    ' angle, position and kind, 1 the text, 2 the IC column, and 11 to 14 the arc
                    ' values and shadow.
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
        ' Each PNG name without ".png" is a label index, and CaricaSfondi turns it back into a
        ' number. Labels that never got an image file have no background row.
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
    End Sub

    ''' <summary>
    ''' Opens the arc text dialog for the window named by frm ("N" new label, "M" edit), once at
    ''' least one label is selected.
    ''' </summary>
    Public Sub ApriTestoArcuato(ByVal frm As String)
        If Not AnteprimaEtichetta Is Nothing Then
            If ChkEtichetteSelezionate() = False Then
                MessageBox.Show(LeggiLingua("6009"), "easyfit labelling system", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            Else
                ' The dialog is told the calling window before it is shown.
                TestoArcuato.MyFrm(frm)
                TestoArcuato.ShowDialog()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Owner drawing of the window's tabs, sent here from its TabControl1_DrawItem.
    ''' </summary>
    Public Sub DisegnaLinguetta(ByVal TabControl1 As System.Windows.Forms.TabControl, ByVal e As System.Windows.Forms.DrawItemEventArgs)
        Dim currentTab As TabPage = TabControl1.TabPages(e.Index)
        Dim tabArea As Rectangle = TabControl1.GetTabRect(e.Index)

        Dim brushBack As New SolidBrush(Color.Gray)
        Dim brushFore As New SolidBrush(Color.White)

        Dim sf As New StringFormat
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center

        ' The selected tab takes the first page's back colour and red text, and is drawn 2 px
        ' larger on every side.
        Dim boolSelected As Boolean = (e.State And DrawItemState.Selected) <> 0

        If boolSelected Then
            brushBack.Color = TabControl1.TabPages(0).BackColor
            brushFore.Color = Color.Red
            tabArea.Inflate(2, 2)
        End If

        ' Side tabs are drawn turned about their centre, 270 degrees on the left and 90 on the
        ' right. The rectangle is rebuilt around the new origin with width and height swapped, so
        ' a 20 x 80 tab becomes (-40, -10, 80, 20).
        If (TabControl1.Alignment = System.Windows.Forms.TabAlignment.Left Or TabControl1.Alignment = System.Windows.Forms.TabAlignment.Right) Then
            Dim flipAngle As Single = 90
            If TabControl1.Alignment = TabAlignment.Left Then flipAngle = 270
            Dim flipPoint = New PointF(tabArea.Left + tabArea.Width \ 2, tabArea.Top + tabArea.Height \ 2)
            e.Graphics.TranslateTransform(flipPoint.X, flipPoint.Y)
            e.Graphics.RotateTransform(flipAngle)
            tabArea = New Rectangle(-(tabArea.Height \ 2), -(tabArea.Width \ 2), tabArea.Height, tabArea.Width)
        End If

        e.Graphics.FillRectangle(brushBack, tabArea)
        e.Graphics.DrawString(currentTab.Text, e.Font, brushFore, tabArea, sf)
        ' The transform must be reset, or the next tab would be drawn turned and shifted.
        e.Graphics.ResetTransform()

        brushBack.Dispose()
        brushFore.Dispose()
    End Sub

    ''' <summary>
    ''' Writes TestoEtichetta on every selected label. rbOrienta1 to rbOrienta4 pick straight text
    ''' at 0, 90, -90 or -180 degrees at the point xPic, yPic. rbOrienta5 picks arc text with the
    ''' module's arc settings. If none of them is checked, nothing is drawn. The text box is cleared
    ''' afterwards in every case.
    ''' </summary>
    Public Sub ScrivoTesto(ByVal TestoEtichetta As String, ByVal txtEtichetta As System.Windows.Forms.TextBox, ByVal picReale As System.Windows.Forms.PictureBox, ByVal rbOrienta1 As System.Windows.Forms.RadioButton, ByVal rbOrienta2 As System.Windows.Forms.RadioButton, ByVal rbOrienta3 As System.Windows.Forms.RadioButton, ByVal rbOrienta4 As System.Windows.Forms.RadioButton, ByVal rbOrienta5 As System.Windows.Forms.RadioButton)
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
            txtEtichetta.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' A click on the large preview writes txtEtichetta there: the point is scaled from picReale to
    ''' the label's own size, PictureBox1's.
    ''' </summary>
    Public Sub ScrivoTestoNelPunto(ByVal e As System.Windows.Forms.MouseEventArgs, ByVal PictureBox1 As System.Windows.Forms.PictureBox, ByVal txtEtichetta As System.Windows.Forms.TextBox, ByVal picReale As System.Windows.Forms.PictureBox, ByVal rbOrienta1 As System.Windows.Forms.RadioButton, ByVal rbOrienta2 As System.Windows.Forms.RadioButton, ByVal rbOrienta3 As System.Windows.Forms.RadioButton, ByVal rbOrienta4 As System.Windows.Forms.RadioButton, ByVal rbOrienta5 As System.Windows.Forms.RadioButton)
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

            ScrivoTesto(txtEtichetta.Text, txtEtichetta, picReale, rbOrienta1, rbOrienta2, rbOrienta3, rbOrienta4, rbOrienta5)

        End If
    End Sub

    ''' <summary>
    ''' The mouse pointer is hidden over the large preview, where DisegnaMirino draws a crosshair.
    ''' </summary>
    Public Sub EntraMirino()
        If Not AnteprimaEtichetta Is Nothing Then
            ' Paired with EsceMirino. Both test the same condition, so each Hide is matched by one
            ' Show.
            Cursor.Hide()
        End If
    End Sub

    Public Sub EsceMirino(ByVal picReale As System.Windows.Forms.PictureBox, ByVal lblCoord As System.Windows.Forms.Label)
        If Not AnteprimaEtichetta Is Nothing Then
            Cursor.Show()
            ' Refresh clears the crosshair and text drawn with CreateGraphics, which the box does
            ' not keep.
            picReale.Refresh()
            lblCoord.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Crosshair, position in millimetres and a preview of the straight text under the mouse on
    ''' the large preview. lblDCorrispondente is the window's label holding the label size.
    ''' </summary>
    Public Sub DisegnaMirino(ByVal e As System.Windows.Forms.MouseEventArgs, ByVal picReale As System.Windows.Forms.PictureBox, ByVal lblDCorrispondente As System.Windows.Forms.Label, ByVal lblCoord As System.Windows.Forms.Label, ByVal txtEtichetta As System.Windows.Forms.TextBox, ByVal rbOrienta1 As System.Windows.Forms.RadioButton, ByVal rbOrienta2 As System.Windows.Forms.RadioButton, ByVal rbOrienta3 As System.Windows.Forms.RadioButton, ByVal rbOrienta4 As System.Windows.Forms.RadioButton)
        If Not AnteprimaEtichetta Is Nothing Then
            ' Anything drawn with CreateGraphics is not kept by the box, so it is refreshed first
            ' to clear the previous crosshair.
            picReale.Refresh()

            Dim d As Graphics = picReale.CreateGraphics()

            Dim Pen As Pen = New Pen(Color.Black, 1)
            Pen.DashStyle = Drawing2D.DashStyle.Dash

            ' The lines run one box-width or box-height past the mouse in each direction, so they
            ' always cross the whole box.
            d.DrawLine(Pen, e.X - picReale.Width, e.Y, e.X + picReale.Width, e.Y)
            d.DrawLine(Pen, e.X, e.Y - picReale.Height, e.X, e.Y + picReale.Height)
            Pen.Dispose()

            Dim FontSizePreview As Single

            ' Each size has its own preview pixels per millimetre and font scale. For size 20 it
            ' is 17 px/mm, so x = 170 reads as 10 mm. Only 20, 25, 32, 40, 50 and 63 set
            ' FontSizePreview; for any other text it stays 0, which the Font constructor below
            ' does not accept, so only the crosshair is drawn.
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
            If FontSizePreview = 0 Then
                d.Dispose()
                Exit Sub
            End If

            ' This Font uses the default unit, unlike the millimetre font used on the labels,
            ' hence the per-size scale applied above.
            Dim F As New Font(FontName, FontSizePreview, FontStyle)
            Dim strFormat As New StringFormat
            Dim myBrush As New SolidBrush(FontColor)

            strFormat.Alignment = StringAlignment.Center

            Dim tstSize As SizeF
            tstSize = d.MeasureString(txtEtichetta.Text, F)
            Dim font_height As Single = tstSize.Height / 2

            ' The offsets match those of ScriviTestoLineare, so the preview sits where the click
            ' would put the text. No text preview is drawn for arc mode.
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
            d.Dispose()
            F.Dispose()
            strFormat.Dispose()
            myBrush.Dispose()

        End If
    End Sub

    ''' <summary>
    ''' Draws the fixed 6 x 6 guide grid plus the centre lines on Pic, the large preview or the arc
    ''' dialog's preview. On the 241 px box the lines are about 40.2 px apart.
    ''' </summary>
    Public Sub DisegnaGriglia(ByVal Pic As System.Windows.Forms.PictureBox, ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim g As Graphics = e.Graphics
        Dim _width As Single
        Dim _height As Single

        _width = Pic.Width
        _height = Pic.Height

        Dim _pen As New Pen(Color.LightSteelBlue)

        ' example: draw crosshair
        g.DrawLine(_pen, _width / 2 + 1, 0, _width / 2 + 1, _height)
        g.DrawLine(_pen, 0, _height / 2 + 1, _width, _height / 2 + 1)
        ' example: draw rule marks for ticks
        For i As Integer = 1 To 6
            g.DrawLine(_pen, _width / 6 * i, 0, _width / 6 * i, _height)
            g.DrawLine(_pen, 0, _height / 6 * i, _width, _height / 6 * i)
        Next
        _pen.Dispose()
    End Sub

    ''' <summary>
    ''' For each selected label, takes a new copy of the background as the working bitmap and
    ''' empties its record list, then shows the backgrounds again. The large preview then shows the
    ''' preview clicked last, which may not be one of the selected labels.
    ''' </summary>
    Public Sub CancellaTesti(ByVal picReale As System.Windows.Forms.PictureBox)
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

    ''' <summary>
    ''' Writes every background stored in the open label file (cn) to MyTmp\&lt;n&gt;.png and
    ''' shows it on preview n and its background-only twin. The previews must already exist.
    ''' </summary>
    Public Sub CaricaSfondi()
        Dim NumeroEtichetta As String
        Dim sqlBMP As String
        Dim cmdBMP As OleDbCommand
        Dim drBMP As OleDbDataReader

        sqlBMP = "SELECT NumeroEtichetta FROM SfondoEtichetta"
        cmdBMP = New OleDbCommand(sqlBMP, cn)

        drBMP = cmdBMP.ExecuteReader()
        While drBMP.Read() = True
            NumeroEtichetta = drBMP("NumeroEtichetta").ToString
            ' The progress bar is set to a fixed value for each row.
            mdiPrincipale.ToolStripProgressBar1.Value = 3

            Dim iSQLSfondo As String
            Dim iCmdSfondo As OleDbCommand
            Dim idrSfondo As OleDbDataReader
            Dim ImageData() As Byte

            iSQLSfondo = "SELECT Immagine FROM SfondoEtichetta WHERE NumeroEtichetta  = ?"
            iCmdSfondo = New OleDbCommand(iSQLSfondo, cn)
            iCmdSfondo.Parameters.AddWithValue("?", NumeroEtichetta)
            idrSfondo = iCmdSfondo.ExecuteReader(CommandBehavior.SequentialAccess)

            idrSfondo.Read()
            ' A call with no buffer returns the field's length, which sizes the array. 5000 bytes
            ' gives ImageData(4999).
            ReDim ImageData(CType(idrSfondo.GetBytes(0, 0, Nothing, 0, Integer.MaxValue) - 1, Integer))
            idrSfondo.GetBytes(0, 0, ImageData, 0, ImageData.Length)
            idrSfondo.Close()

            Dim IndiceEtichetta As Integer = CInt(NumeroEtichetta)
            ' FileMode.Create replaces any earlier file for this label.
            Dim MyStream = New IO.FileStream(System.Windows.Forms.Application.StartupPath & "\MyTmp\" & IndiceEtichetta & ".png", IO.FileMode.Create, IO.FileAccess.Write)
            MyStream.Write(ImageData, 0, ImageData.Length)
            MyStream.Close()

            AnteprimaEtichetta(IndiceEtichetta).ImageLocation = System.Windows.Forms.Application.StartupPath & "/MyTmp/" & IndiceEtichetta & ".png"
            SoloSfondo(IndiceEtichetta).ImageLocation = System.Windows.Forms.Application.StartupPath & "/MyTmp/" & IndiceEtichetta & ".png"

            Crop(CInt(NumeroEtichetta))
            iCmdSfondo.Dispose()
            idrSfondo.Close()
        End While
        cmdBMP.Dispose()
        drBMP.Close()
    End Sub

    ''' <summary>
    ''' Draws every text stored in the open label file (cn) on fresh bitmaps of the previews and
    ''' records it again in CmbList. With SalvaInMyTmp each drawn label is also saved over
    ''' MyTmp\&lt;n&gt;.png, which printing reads; without it MyTmp keeps the backgrounds alone, so that
    ''' saving the label does not bake its texts into them.
    ''' </summary>
    Public Sub CaricaTesti(ByVal SalvaInMyTmp As Boolean)
        Dim sqlTESTI As String
        Dim cmdTESTI As OleDbCommand
        Dim drTESTI As OleDbDataReader

        sqlTESTI = "SELECT * FROM DatiEtichetta"
        cmdTESTI = New OleDbCommand(sqlTESTI, cn)
        drTESTI = cmdTESTI.ExecuteReader
        ' The working bitmaps are copied from the backgrounds, so CaricaSfondi must have loaded
        ' them first. CreoListe empties the records, which the drawing below with Aggiungi True
        ' builds again.
        CreaBMP()
        CreoListe()
        While drTESTI.Read() = True
            FontName = drTESTI("NomeFont").ToString
            FontSize = CType(drTESTI("DimensioneFont").ToString, Single)
            FontStyle = CType(drTESTI("StileFont"), FontStyle)
            FontColor = ColorTranslator.FromHtml(drTESTI("ColoreFont").ToString)
            OmbraTesto = drTESTI("Ombra").ToString
            If drTESTI("TipoScritta").ToString = "L" Then
                ' The stored X and Y go through CInt, so straight text comes back at whole pixels.
                ' Arc rows get zeros for angle and position and their stored step, start and
                ' radius.
                ScriviTestoLineare(BMP(drTESTI("NumeroEtichetta")), drTESTI("TestoEtichetta").ToString, CInt(drTESTI("AngoloFont")), CInt(drTESTI("X")), CInt(drTESTI("Y")), CInt(drTESTI("NumeroEtichetta")), True)
            Else
                ScriviTestoArco(BMP(drTESTI("NumeroEtichetta")), drTESTI("TestoEtichetta").ToString, 0, 0, 0, CInt(drTESTI("NumeroEtichetta")), CInt(drTESTI("AngoloDiviso")), CInt(drTESTI("AngoloTotale")), CInt(drTESTI("Raggio")), True)
            End If
            If SalvaInMyTmp = True Then
                ' Labels print at 300 dpi: pdLABELS_PrintPage draws 300 pixels as 25.4 mm under
                ' the millimetre page unit.
                CType(AnteprimaEtichetta(drTESTI("NumeroEtichetta")).Image, Bitmap).SetResolution(300, 300)
                AnteprimaEtichetta(drTESTI("NumeroEtichetta")).Image.Save(System.Windows.Forms.Application.StartupPath & "/MyTmp/" & CInt(drTESTI("NumeroEtichetta")) & ".png", System.Drawing.Imaging.ImageFormat.Png)
            End If
        End While
        cmdTESTI.Dispose()
        drTESTI.Close()
    End Sub

End Module
