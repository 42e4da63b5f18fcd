Imports System.Diagnostics

''' <summary>
''' Load, selection, print and page setup jobs. The printer is the cups-pdf queue "PDF" that
''' .ci/printer sets up; its jobs land as PDF files in /var/spool/cups-pdf/&lt;user&gt;.
''' </summary>
Public Class PrintTests
    ''' <summary>
    ''' The queue name is matched against the window's printer list and passed to lpstat.
    ''' </summary>
    Const Stampante = "PDF"
    ''' <summary>
    ''' cups-pdf writes each job into a folder named after the user.
    ''' </summary>
    Shared ReadOnly CartellaPdf As String = Path.Combine("/var/spool/cups-pdf", Environment.UserName)
    ' Size 25: 50 previews, dX 42, dY 29, offsetX 25, offsetY 0, PicSize 200.
    Const Misura = "25"
    ''' <summary>
    ''' A background colour far from both black and white, compared with a tolerance by Simile.
    ''' </summary>
    Shared ReadOnly Sfondo As Color = Color.FromArgb(0, 120, 255)

    <Fact>
    Public Sub LoadShowsSavedBackgroundsAndTextsEscClearsAndCloseEnablesMenus()
        Esegui(Sub()
                   ' Background and text go on labels 3 and 12 only.
                   Dim nome = SalvaEtichetta(3, 12)
                   Try
                       Dim m = Forms.mdiPrincipale
                       m.LoadLabelToolStripMenuItem.PerformClick()
                       Dim f = Forms.frmCaricaEtichetta
                       Assert.True(f.Visible AndAlso f.MdiParent Is m)
                       ' While the load window is open the New menu item is off; closing the
                       ' window must turn all three items back on.
                       Assert.False(m.NewLabelToolStripMenuItem.Enabled)
                       Assert.Contains(nome & ".els", f.ListBox1.Items.Cast(Of String))
                       Carica(f, nome)

                       Assert.Equal(49, UBound(AnteprimaEtichetta))
                       For k = 0 To 49
                           Dim bmp = CType(AnteprimaEtichetta(k).Image, Bitmap)
                           ' Only labels 3 and 12 may show the blue centre and have a MyTmp
                           ' picture.
                           Dim conSfondo = k = 3 OrElse k = 12
                           Assert.Equal(conSfondo, Simile(bmp.GetPixel(bmp.Width \ 2, bmp.Height \ 2), Sfondo))
                           Assert.Equal(conSfondo, File.Exists(Cartella("MyTmp/" & k & ".png")))
                           If conSfondo Then
                               Using salvata As New Bitmap(Cartella("MyTmp/" & k & ".png"))
                                   Assert.True(Simile(salvata.GetPixel(salvata.Width \ 2, salvata.Height \ 2), Sfondo))
                                   ' The MyTmp picture already holds the black text in its upper
                                   ' half, because this window draws the texts over the stored
                                   ' backgrounds.
                                   Assert.True(Scuri(salvata, 0, salvata.Height \ 2) > 20)
                               End Using
                           End If
                           ' The text is black, in the upper part of the label.
                           Assert.Equal(conSfondo, Scuri(bmp, 0, bmp.Height \ 2) > 20)
                       Next

                       Solleva(AnteprimaEtichetta(7), "OnClick", EventArgs.Empty)
                       Assert.Equal(BorderStyle.FixedSingle, AnteprimaEtichetta(7).BorderStyle)
                       ' Esc arrives as KeyPress character 27 on the window and clears the
                       ' selection.
                       Solleva(f, "OnKeyPress", New KeyPressEventArgs(Chr(27)))
                       Assert.Equal(BorderStyle.None, AnteprimaEtichetta(7).BorderStyle)

                       f.Close()
                       Assert.True(m.NewLabelToolStripMenuItem.Enabled AndAlso m.LoadLabelToolStripMenuItem.Enabled AndAlso m.EditLabelToolStripMenuItem.Enabled)
                       ' No message of any kind may have been shown, error or otherwise.
                       Assert.Empty(Messaggi)
                   Finally
                       ' Finally removes the label file even when an assertion fails.
                       File.Delete(Cartella("MyLabel/" & nome & ".els"))
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub DragOnPanelSelectsThePreviewsItTouches()
        Esegui(Sub()
                   Dim nome = SalvaEtichetta(3)
                   Try
                       Dim f = ApriCaricamento()
                       Carica(f, nome)
                       Solleva(AnteprimaEtichetta(0), "OnClick", EventArgs.Empty)
                       ' Panel1 coordinates, from 75,5 to 150,100.
                       Dim da As New Point(75, 5), a As New Point(150, 100)
                       Solleva(f.Panel1, "OnMouseDown", Mouse(da.X, da.Y))
                       Solleva(f.Panel1, "OnMouseMove", Mouse(a.X, a.Y))
                       Solleva(f.Panel1, "OnMouseUp", Mouse(a.X, a.Y))
                       Dim trascinato = Rectangle.FromLTRB(da.X, da.Y, a.X, a.Y)
                       ' The expected selection is every preview whose bounds meet the dragged
                       ' rectangle.
                       Dim attese = AnteprimaEtichetta.Where(Function(p) p.Bounds.IntersectsWith(trascinato)).ToList()
                       ' Between 2 and 10 previews keeps the drag meaningful: it covers several
                       ' previews but not all 50.
                       Assert.InRange(attese.Count, 2, 10)
                       For Each p In AnteprimaEtichetta
                           ' Every preview, including preview 0 clicked before the drag, must be
                           ' selected exactly when it meets the rectangle.
                           Assert.Equal(If(attese.Contains(p), BorderStyle.FixedSingle, BorderStyle.None), p.BorderStyle)
                       Next
                       f.Close()
                   Finally
                       File.Delete(Cartella("MyLabel/" & nome & ".els"))
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub PrintDrawsSelectedLabelsAtTheirPlaceAndRemembersThePrinter()
        Esegui(Sub()
                   Dim nome = SalvaEtichetta(3, 12, 21)
                   Dim fpl = Cartella("MyPageSetup/zzPrintTest.fpl")
                   Try
                       ' The page setup file has a fixed first line, then the printer name, then
                       ' start X, start Y and a third field. The start values are in millimetres
                       ' with a comma decimal, here 40,5 and 20.
                       File.WriteAllLines(fpl, {"Do not change this file !!!", Stampante, "40,5;20;0"})
                       Dim f = ApriCaricamento()
                       Carica(f, nome)
                       f.cboInstalledPrinters.SelectedItem = Stampante
                       ' Choosing the queue enables printing.
                       Assert.True(f.btnStampa.Enabled)
                       Solleva(AnteprimaEtichetta(3), "OnClick", EventArgs.Empty)
                       Solleva(AnteprimaEtichetta(12), "OnClick", EventArgs.Empty)

                       ' Yes answers the Print? question, which is the only message expected.
                       Rispondi(Premi(DialogResult.Yes))
                       Dim pdf = StampaPdf(Sub() Solleva(f.btnStampa, "OnClick", EventArgs.Empty))
                       Assert.Equal({"Print?"}, Messaggi)
                       ' fl.prn keeps the index of the chosen printer as its only line.
                       Assert.Equal({f.cboInstalledPrinters.SelectedIndex.ToString}, File.ReadAllLines(Cartella("fl.prn")))
                       f.Close()

                       Using pg = Pagina(pdf)
                           ' Centres at 40,5 + 42 * group - 25 and 20 + 29 * position + 0 mm: label 3
                           ' is group 0, position 3, label 12 group 1, position 2. Each is 200 px at
                           ' 300 dpi, 16,9 mm wide, with its black text above the centre.
                           For Each c In {New PointF(15.5, 107), New PointF(57.5, 78)}
                               ' Label 3 is group 0, position 3, so its centre is at 40,5 - 25 =
                               ' 15,5 and 20 + 29 * 3 = 107. Label 12 is at 40,5 + 42 - 25 = 57,5
                               ' and 20 + 58 = 78. Three points across, 2 mm below each centre,
                               ' must show the background.
                               For Each dx In {-4, 0, 4}
                                   Assert.True(Simile(Punto(pg, c.X + dx, c.Y + 2), Sfondo), "background at " & c.ToString & " " & dx)
                               Next
                               ' Dark pixels within 1,5 mm of a point 5 mm above the centre show
                               ' the text.
                               Assert.True(Inchiostro(pg, c.X, c.Y - 5, 1.5, scuro:=True) > 3, "text at " & c.ToString)
                               ' A 16,9 mm label reaches about 8,5 mm from its centre, so at 9,5
                               ' mm out to the left, right and below there must be no ink.
                               Assert.Equal(0, Inchiostro(pg, c.X - 9.5, c.Y, 0.5))
                               Assert.Equal(0, Inchiostro(pg, c.X + 9.5, c.Y, 0.5))
                               Assert.Equal(0, Inchiostro(pg, c.X, c.Y + 9.5, 0.5))
                           Next
                           ' Label 21 (group 2, position 1) has a background but was not selected.
                           Assert.Equal(0, Inchiostro(pg, 99.5, 49, 8))
                       End Using
                   Finally
                       ' Every file the test made is removed, even after a failure.
                       File.Delete(fpl)
                       File.Delete(Cartella("fl.prn"))
                       File.Delete(Cartella("MyLabel/" & nome & ".els"))
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub PageSetupPrintsCornerMarksCorrectsStartAndSavesIt()
        Esegui(Sub()
                   Dim fpl = Cartella("MyPageSetup/zzPageSetup.fpl")
                   Try
                       ApriPrincipale()
                       Forms.mdiPrincipale.CfgStripButton.PerformClick()
                       Dim f = Forms.frmCfgStampante
                       ' The queue must be among the printers this window lists.
                       Assert.Contains(Stampante, f.cboInstalledPrinters.Items.Cast(Of String))
                       f.cboInstalledPrinters.SelectedItem = Stampante

                       Rispondi(Premi(DialogResult.Yes))
                       ' After Yes, the test page prints four corner marks.
                       Dim pdf = StampaPdf(Sub() Solleva(f.cmdPrintTest, "OnClick", EventArgs.Empty))
                       Using pg = Pagina(pdf)
                           ' The queue has no hard margin, so the marks sit at 50;15 and 121 x 261 mm on.
                           For Each c In {New PointF(50, 15), New PointF(171, 15), New PointF(50, 276), New PointF(171, 276)}
                               Assert.True(Inchiostro(pg, c.X, c.Y, 1) > 0, "mark at " & c.ToString)
                               ' 1 mm diagonally inside each corner the page is blank, so each
                               ' mark sits only at its corner point.
                               Assert.Equal(0, Inchiostro(pg, c.X + 1, c.Y + 1, 0.4))
                           Next
                       End Using

                       ' The measured positions of the first mark, 55,5 and 20 mm, are typed in
                       ' against the expected 50 and 15.
                       f.txtMisuraX.Text = "55,5"
                       f.txtMisuraY.Text = "20"
                       Rispondi(Premi(DialogResult.Yes))
                       Using pg = Pagina(StampaPdf(Sub() Solleva(f.cmdPrintTest, "OnClick", EventArgs.Empty)))
                           ' 50 - (55,5 - 50) and 15 - (20 - 15)
                           Assert.True(Inchiostro(pg, 44.5, 10, 1) > 0)
                           ' Nothing remains at the old corner.
                           Assert.Equal(0, Inchiostro(pg, 50, 15, 1))
                       End Using

                       ' The save dialog is answered with the test file, and OK then writes it.
                       Rispondi(ScegliFile(fpl))
                       Solleva(f.OK_Button, "OnClick", EventArgs.Empty)
                       Assert.Equal({"Print?", "Print?"}, Messaggi)
                       ' The corrected start, 44,5 and 10, is written in the same layout as the
                       ' file the print test reads.
                       Assert.Equal({"Do not change this file !!!", Stampante, "44,5;10;0"}, File.ReadAllLines(fpl))
                       Assert.True(Forms.mdiPrincipale.NewToolStripButton.Enabled)

                       ' Emptied first, so the check below proves that ReadCfgFile sets the
                       ' printer.
                       StampanteInUso = ""
                       ReadCfgFile(fpl)
                       Assert.Equal(Stampante, StampanteInUso)
                       Assert.Equal(44.5F, StartX)
                       Assert.Equal(10.0F, StartY)
                   Finally
                       File.Delete(fpl)
                   End Try
               End Sub)
    End Sub

    ''' <summary>Makes an .els with a plain background and the text "AB" on the given labels.</summary>
    Private Shared Function SalvaEtichetta(ParamArray etichette() As Integer) As String
        ' A random 8-character suffix keeps test labels apart; the zzTest prefix marks them.
        Dim nome = "zzTest" & Guid.NewGuid().ToString("N").Substring(0, 8)
        ' The background is a 100 by 100 picture in the test blue.
        Ui.SalvaEtichetta(nome, "AB", Immagine(100, 100, Sfondo), etichette)
        Return nome
    End Function

    Private Shared Function ApriCaricamento() As frmCaricaEtichetta
        ' The load window is shown directly as a child of the main window, without going through
        ' the menu.
        ApriPrincipale()
        Forms.frmCaricaEtichetta.MdiParent = Forms.mdiPrincipale
        Forms.frmCaricaEtichetta.Show()
        Return Forms.frmCaricaEtichetta
    End Function

    ''' <summary>Picks the file in the list and double-clicks it.</summary>
    Private Shared Sub Carica(f As frmCaricaEtichetta, nome As String)
        f.ListBox1.SelectedItem = nome & ".els"
        Solleva(f.ListBox1, "OnDoubleClick", EventArgs.Empty)
        ' Loading must have built the previews.
        Assert.NotNull(AnteprimaEtichetta)
    End Sub

    ''' <summary>Runs the print and waits for the PDF that the queue writes.</summary>
    Private Shared Function StampaPdf(stampa As Action) As String
        ' The files already in the folder are listed first, so an older PDF is not taken as this
        ' job's output.
        Dim prima = If(Directory.Exists(CartellaPdf), Directory.GetFiles(CartellaPdf, "*.pdf"), {})
        stampa()
        Dim limite = DateTime.Now.AddSeconds(60)
        Do
            ' DoEvents keeps the window's messages flowing while the test waits for the job.
            Application.DoEvents()
            If Directory.Exists(CartellaPdf) Then
                Dim nuovo = Directory.GetFiles(CartellaPdf, "*.pdf").Except(prima).FirstOrDefault()
                ' A new file alone is not enough: lpstat -o must also list no job left in the
                ' queue, so that the PDF is complete.
                If nuovo IsNot Nothing AndAlso Comando("lpstat", "-o " & Stampante).Trim() = "" Then Return nuovo
            End If
            Threading.Thread.Sleep(200)
        Loop While DateTime.Now < limite
        ' After 60 seconds the timeout message carries the messages that were shown, to see why
        ' nothing printed.
        Throw New TimeoutException("No PDF in " & CartellaPdf & "; messages: " & String.Join(" | ", Messaggi))
    End Function

    ''' <summary>Page 1 of the PDF at 72 dpi; the PDF is removed.</summary>
    Private Shared Function Pagina(pdf As String) As Bitmap
        Dim radice = Path.Combine(Path.GetTempPath(), Path.GetFileNameWithoutExtension(pdf))
        ' pdftoppm with -singlefile writes page 1 to radice.png. At 72 dpi one pixel is 25,4 / 72,
        ' about 0,353 mm.
        Comando("pdftoppm", "-png -r 72 -singlefile """ & pdf & """ """ & radice & """")
        File.Delete(pdf)
        ' The pixels are copied into a new Bitmap before the PNG is deleted, since an image from
        ' Image.FromFile keeps its file open.
        Dim b As New Bitmap(Image.FromFile(radice & ".png"))
        File.Delete(radice & ".png")
        Return b
    End Function

    Private Shared Function Comando(programma As String, argomenti As String) As String
        Using p = Process.Start(New ProcessStartInfo(programma, argomenti) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            ' Output is read to the end before WaitForExit, so a full pipe cannot block the child
            ' process.
            Dim testo = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return testo
        End Using
    End Function

    Private Shared Function Punto(pagina As Bitmap, xmm As Single, ymm As Single) As Color
        ' Millimetres become pixels at 72 dpi: 15,5 mm gives 15,5 * 72 / 25,4 = 43,9, rounded to
        ' 44.
        Return pagina.GetPixel(CInt(xmm * 72 / 25.4), CInt(ymm * 72 / 25.4))
    End Function

    ''' <summary>Non-white (or dark) pixels within r mm of the point (72 dpi).</summary>
    Private Shared Function Inchiostro(pagina As Bitmap, xmm As Single, ymm As Single, r As Single, Optional scuro As Boolean = False) As Integer
        Dim px = Function(mm As Single) CInt(mm * 72 / 25.4)
        Dim n = 0
        ' The pixels counted form a square of side 2r around the point. At r 1,5 and x 15,5 the
        ' columns run from px(14) = 40 to px(17) = 48.
        For x = px(xmm - r) To px(xmm + r)
            For y = px(ymm - r) To px(ymm + r)
                Dim c = pagina.GetPixel(x, y)
                ' Non-white means R + G + B below 690; dark means below 150.
                If CInt(c.R) + c.G + c.B < If(scuro, 150, 3 * 230) Then n += 1
            Next
        Next
        Return n
    End Function

    Private Shared Function Scuri(b As Bitmap, y0 As Integer, y1 As Integer) As Integer
        Dim n = 0
        For y = y0 To y1 - 1
            For x = 0 To b.Width - 1
                Dim c = b.GetPixel(x, y)
                ' Requiring alpha above 200 keeps transparent pixels, whose colour may be black,
                ' from counting as dark.
                If c.A > 200 AndAlso CInt(c.R) + c.G + c.B < 150 Then n += 1
            Next
        Next
        Return n
    End Function

    Private Shared Function Simile(c As Color, atteso As Color) As Boolean
        ' Each channel must be within 29 of the expected one.
        Return Math.Abs(CInt(c.R) - atteso.R) < 30 AndAlso Math.Abs(CInt(c.G) - atteso.G) < 30 AndAlso Math.Abs(CInt(c.B) - atteso.B) < 30
    End Function
End Class
