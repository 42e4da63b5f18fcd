''' <summary>
''' Each test saves a label file whose label 0 carries the text OLD. It opens that file in the edit
''' window through the main window's edit button, selects preview 0, adds a background or a text and
''' saves over the same file. The file's tables are then read back: the settings row must be
''' unchanged, DatiEtichetta must hold each text once, and SfondoEtichetta must hold only the new
''' background.
''' </summary>
Public Class EditTests

    <Fact>
    Public Sub EditedLabelKeepsItsTextAndSettingsAndGetsTheNewTextAndBackground()
        Esegui(Sub()
                   Dim file = Cartella("MyLabel/EditTest1.els")
                   SalvaEtichetta("EditTest1", "OLD", Nothing, 0)
                   ' The settings row is read before editing so it can be compared, field for
                   ' field, after two saves.
                   Dim impostazioni = Righe(file, "SELECT * FROM ImpostazioniEtichetta").Single()

                   Dim f = ApriModifica("EditTest1")
                   Solleva(AnteprimaEtichetta(0), "OnClick", EventArgs.Empty)
                   ' The answer is queued before the click that opens the file dialog, so the load
                   ' button gets a 40 by 40 red picture.
                   Rispondi(ScegliFile(Immagine(40, 40, Color.Red)))
                   Solleva(f.cmdLoadImg, "OnClick", EventArgs.Empty)
                   f.txtEtichetta.Text = "NEW"
                   ' A press on the large preview writes the typed text at that point on the
                   ' selected label 0.
                   Solleva(f.picReale, "OnMouseDown", Mouse(60, 60))
                   Solleva(f.cmdSalva, "OnClick", EventArgs.Empty)
                   ' Loading and saving again must leave the label as it is.
                   Solleva(f.btnCarica, "OnClick", EventArgs.Empty)
                   Solleva(f.cmdSalva, "OnClick", EventArgs.Empty)
                   f.Close()

                   Assert.Empty(Messaggi.Where(Function(t) t.StartsWith("Error")))
                   ' ORDER BY 1 puts NEW before OLD. Exactly these two rows means the second load
                   ' and save wrote no copies.
                   Assert.Equal({"NEW", "OLD"}, Righe(file, "SELECT TestoEtichetta FROM DatiEtichetta WHERE NumeroEtichetta = '0' ORDER BY 1").Select(Function(r) r(0)))
                   Assert.Equal(impostazioni, Righe(file, "SELECT * FROM ImpostazioniEtichetta").Single())
                   Dim sfondo = Righe(file, "SELECT NumeroEtichetta, Immagine FROM SfondoEtichetta").Single()
                   Assert.Equal("0", sfondo(0))
                   Using img As New Bitmap(New MemoryStream(CType(sfondo(1), Byte())))
                       Assert.Equal(Color.Red.ToArgb(), img.GetPixel(img.Width \ 2, img.Height \ 2).ToArgb())
                       ' The texts stay in DatiEtichetta: none of their black is in the background.
                       For x = 0 To img.Width - 1
                           For y = 0 To img.Height - 1
                               ' Every pixel must stay bright, so any dark text pixel drawn into
                               ' the background fails here.
                               Assert.True(img.GetPixel(x, y).GetBrightness() > 0.3, "dark pixel at " & x & "," & y)
                           Next
                       Next
                   End Using
                   IO.File.Delete(file)
               End Sub)
    End Sub

    <Fact>
    Public Sub ArcTextFromTestoArcuatoIsSaved()
        Esegui(Sub()
                   Dim file = Cartella("MyLabel/EditTest2.els")
                   SalvaEtichetta("EditTest2", "OLD", Nothing, 0)
                   Dim f = ApriModifica("EditTest2")
                   Solleva(AnteprimaEtichetta(0), "OnClick", EventArgs.Empty)
                   f.txtEtichetta.Text = "ARC"
                   Rispondi(Function(w)
                                ' Only the arc dialog is answered: its OK is clicked and True
                                ' returned, while any other window gets False.
                                If Not TypeOf w Is els.TestoArcuato Then Return False
                                CType(w, els.TestoArcuato).OK_Button.PerformClick()
                                Return True
                            End Function)
                   Solleva(f.rbOrienta5, "OnClick", EventArgs.Empty)
                   Solleva(f.cmdSalva, "OnClick", EventArgs.Empty)
                   f.Close()

                   Assert.Empty(Messaggi.Where(Function(t) t.StartsWith("Error")))
                   ' The arc text is saved with type A, beside the stored text's type L.
                   Assert.Equal({"A ARC", "L OLD"}, Righe(file, "SELECT TipoScritta || ' ' || TestoEtichetta FROM DatiEtichetta ORDER BY 1").Select(Function(r) r(0)))
                   IO.File.Delete(file)
               End Sub)
    End Sub

    ''' <summary>
    ''' The Label2 check confirms that the file's settings row, with size 25, was read on loading.
    ''' </summary>
    Private Shared Function ApriModifica(nome As String) As els.frmModificaEtichetta
        Forms.mdiPrincipale.EditStripButton.PerformClick()
        Dim f = Forms.frmModificaEtichetta
        Assert.True(f.Visible AndAlso f.MdiParent Is Forms.mdiPrincipale)
        f.ListBox1.SelectedItem = nome & ".els"
        Solleva(f.btnCarica, "OnClick", EventArgs.Empty)
        Assert.Equal("25", f.Label2.Text)
        Return f
    End Function
End Class
