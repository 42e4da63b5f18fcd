Imports Mono.Data.Sqlite

Public Class EditTests

    <Fact>
    Public Sub EditedLabelKeepsItsTextAndSettingsAndGetsTheNewTextAndBackground()
        Esegui(Sub()
                   Dim file = Path.Combine(Cartella("MyLabel"), "EditTest1.els")
                   Dim dir = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "els-edit-" & Guid.NewGuid().ToString("N"))).FullName
                   Try
                       CreaEtichetta("EditTest1")
                       Dim impostazioni = Righe(file, "SELECT * FROM ImpostazioniEtichetta").Single()
                       Dim png = Path.Combine(dir, "red.png")
                       Using b As New Bitmap(40, 40)
                           Graphics.FromImage(b).Clear(Color.Red)
                           b.Save(png, Imaging.ImageFormat.Png)
                       End Using

                       Dim f = ApriModifica("EditTest1")
                       Solleva(els.Generale.AnteprimaEtichetta(0), "OnClick", EventArgs.Empty)
                       Rispondi(ScegliFile(png))
                       Solleva(f.cmdLoadImg, "OnClick", EventArgs.Empty)
                       f.txtEtichetta.Text = "NEW"
                       Solleva(f.picReale, "OnMouseDown", Mouse(60, 60))
                       Solleva(f.cmdSalva, "OnClick", EventArgs.Empty)
                       ' Loading and saving again must leave the label as it is.
                       Solleva(f.btnCarica, "OnClick", EventArgs.Empty)
                       Solleva(f.cmdSalva, "OnClick", EventArgs.Empty)
                       f.Close()

                       Assert.Empty(Messaggi.Where(Function(t) t.StartsWith("Error")))
                       Assert.Equal({"NEW", "OLD"}, Righe(file, "SELECT TestoEtichetta FROM DatiEtichetta WHERE NumeroEtichetta = '0' ORDER BY 1").Select(Function(r) r(0)))
                       Assert.Equal(impostazioni, Righe(file, "SELECT * FROM ImpostazioniEtichetta").Single())
                       Dim sfondo = Righe(file, "SELECT NumeroEtichetta, Immagine FROM SfondoEtichetta").Single()
                       Assert.Equal("0", sfondo(0))
                       Using img As New Bitmap(New MemoryStream(CType(sfondo(1), Byte())))
                           Assert.Equal(Color.Red.ToArgb(), img.GetPixel(img.Width \ 2, img.Height \ 2).ToArgb())
                           ' The texts stay in DatiEtichetta: none of their black is in the background.
                           For x = 0 To img.Width - 1
                               For y = 0 To img.Height - 1
                                   Assert.True(img.GetPixel(x, y).GetBrightness() > 0.3, "dark pixel at " & x & "," & y)
                               Next
                           Next
                       End Using
                   Finally
                       Chiudi()
                       IO.File.Delete(file)
                       Directory.Delete(dir, True)
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub ArcTextFromTestoArcuatoIsSaved()
        Esegui(Sub()
                   Dim file = Path.Combine(Cartella("MyLabel"), "EditTest2.els")
                   Try
                       CreaEtichetta("EditTest2")
                       Dim f = ApriModifica("EditTest2")
                       Solleva(els.Generale.AnteprimaEtichetta(0), "OnClick", EventArgs.Empty)
                       f.txtEtichetta.Text = "ARC"
                       Rispondi(Function(w)
                                    If TypeOf w Is els.TestoArcuato Then
                                        CType(w, els.TestoArcuato).OK_Button.PerformClick()
                                        Return True
                                    End If
                                    Return False
                                End Function)
                       Solleva(f.rbOrienta5, "OnClick", EventArgs.Empty)
                       Solleva(f.cmdSalva, "OnClick", EventArgs.Empty)
                       f.Close()

                       Assert.Empty(Messaggi.Where(Function(t) t.StartsWith("Error")))
                       Assert.Equal({"A ARC", "L OLD"}, Righe(file, "SELECT TipoScritta || ' ' || TestoEtichetta FROM DatiEtichetta ORDER BY 1").Select(Function(r) r(0)))
                   Finally
                       Chiudi()
                       IO.File.Delete(file)
                   End Try
               End Sub)
    End Sub

    ''' <summary>
    ''' Makes MyLabel\nome.els with the new-label window: the first family, size 25 and the straight
    ''' text "OLD" on label 0.
    ''' </summary>
    Private Shared Sub CreaEtichetta(nome As String)
        ApriPrincipale()
        IO.File.Delete(Path.Combine(Cartella("MyLabel"), nome & ".els"))
        Forms.mdiPrincipale.NewToolStripButton.PerformClick()
        Dim n = Forms.frmNuovaEtichetta
        n.ListBox2.SelectedIndex = 0
        Solleva(n.ListBox2, "OnClick", EventArgs.Empty)
        n.lstDiametri.SelectedItem = "25"
        Solleva(n.lstDiametri, "OnClick", EventArgs.Empty)
        n.txtNomeEtichetta.Text = nome
        Solleva(els.Generale.AnteprimaEtichetta(0), "OnClick", EventArgs.Empty)
        n.txtEtichetta.Text = "OLD"
        Solleva(n.picReale, "OnMouseDown", Mouse(120, 120))
        Rispondi(Premi(DialogResult.OK))
        Solleva(n.cmdSalva, "OnClick", EventArgs.Empty)
        Assert.Contains("Label saved.", Messaggi)
        n.Close()
    End Sub

    Private Shared Function ApriModifica(nome As String) As els.frmModificaEtichetta
        Forms.mdiPrincipale.EditStripButton.PerformClick()
        Dim f = Forms.frmModificaEtichetta
        Assert.True(f.Visible AndAlso f.MdiParent Is Forms.mdiPrincipale)
        f.ListBox1.SelectedItem = nome & ".els"
        Solleva(f.btnCarica, "OnClick", EventArgs.Empty)
        Assert.Equal("25", f.Label2.Text)
        Return f
    End Function

    ''' <summary>
    ''' Closes the label windows and then the main window, so that the next test starts the program
    ''' afresh.
    ''' </summary>
    Private Shared Sub Chiudi()
        For Each w In Application.OpenForms.OfType(Of Form).Where(Function(x) TypeOf x Is els.frmNuovaEtichetta OrElse TypeOf x Is els.frmModificaEtichetta).ToArray()
            w.Close()
        Next
        Forms.mdiPrincipale.Close()
    End Sub

    Private Shared Function Righe(file As String, sql As String) As List(Of Object())
        Dim tutte As New List(Of Object())
        Using c As New SqliteConnection("Data Source=" & file)
            c.Open()
            Using r = New SqliteCommand(sql, c).ExecuteReader()
                While r.Read()
                    Dim valori(r.FieldCount - 1) As Object
                    r.GetValues(valori)
                    tutte.Add(valori)
                End While
            End Using
        End Using
        Return tutte
    End Function
End Class
