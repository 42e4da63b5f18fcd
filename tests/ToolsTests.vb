Imports System.Runtime.Serialization.Formatters.Binary

''' <summary>
''' Drives the main window's commands for options, import, image editing and exit, and checks the
''' files each one leaves behind.
''' </summary>
Public Class ToolsTests

    <Fact>
    Public Sub OptionsRewriteCfgRecaptionAndBringTipsBack()
        Esegui(Sub()
                   ApriPrincipale()
                   Dim prova = Cartella("MyLanguage/Prova.lng")
                   ' Prova.lng copies English.lng with only key 1000 changed, so the main menu
                   ' caption later shows whether the chosen language file was applied.
                   File.WriteAllLines(prova, File.ReadAllLines(Cartella("MyLanguage/English.lng")).Select(Function(l) If(l.StartsWith("1000="), "1000=&Etichette", l)))
                   Forms.mdiPrincipale.OptionsToolStripMenuItem.PerformClick()
                   Dim o = Forms.frmCfgProgramma
                   Assert.Equal({"English", "Prova"}, o.ListBox1.Items.Cast(Of String).OrderBy(Function(s) s))
                   ' A colour picked and then cancelled leaves the saved colour, and the preview shows it.
                   o.ColorDialog1.Color = Color.Red
                   ' Each pass queues its answer before raising the click, because the colour
                   ' dialog is modal and the click returns only after the timer answers it: first
                   ' OK with red, then Cancel.
                   For Each risposta In {DialogResult.OK, DialogResult.Cancel}
                       Rispondi(Function(f)
                                    If f.GetType().Name <> "DialogForm" Then Return False
                                    f.DialogResult = risposta
                                    Return True
                                End Function)
                       Solleva(o.PictureBox2, "OnClick", EventArgs.Empty)
                   Next
                   Assert.Equal(Color.White.ToArgb, CType(o.PictureBox2.Image, Bitmap).GetPixel(83, 83).ToArgb)
                   o.ListBox1.SelectedItem = "Prova"
                   ' After OK, els.tps must be gone, and that is the effect checked for this box.
                   o.CheckBox1.Checked = True
                   o.cmdOk.PerformClick()
                   Assert.Equal({"Prova", "White"}, File.ReadAllLines("els.cfg"))
                   Assert.Equal("&Etichette", Forms.mdiPrincipale.FileToolStripMenuItem.Text)
                   Assert.False(File.Exists("els.tps"))
                   ' Puts English and White back and deletes Prova.lng, so later tests find the
                   ' language list and captions they expect.
                   ScriviLingua("English", "White")
                   ImpostaLingua()
                   File.Delete(prova)
               End Sub)
    End Sub

    ''' <summary>
    ''' Writes each object in turn with BinaryFormatter into one .fel file in the temporary folder,
    ''' replacing any file of that name, and returns its path. The import reads the objects back in
    ''' that order.
    ''' </summary>
    Private Function Fel(nome As String, ParamArray parti() As Object) As String
        Dim p = Path.Combine(Path.GetTempPath(), nome & ".fel")
        Using s = File.Create(p)
            Dim bf As New BinaryFormatter
            For Each o In parti
                bf.Serialize(s, o)
            Next
        End Using
        Return p
    End Function

    ''' <summary>
    ''' The file-dialog reply is queued after the import window opens and before btnCarica, whose
    ''' click shows the modal dialog. btnImporta then runs the import on what was loaded.
    ''' </summary>
    Private Sub Importa(fel As String)
        Forms.mdiPrincipale.ImportToolStripMenuItem.PerformClick()
        Rispondi(ScegliFile(fel))
        Forms.frmImporta.btnCarica.PerformClick()
        Forms.frmImporta.btnImporta.PerformClick()
    End Sub

    <Fact>
    Public Sub ImportTurnsFelIntoEls()
        Esegui(Sub()
                   ApriPrincipale()
                   ' Each of the 10 records alternates a text and a number. Record 10, for
                   ' example, is T100;7;T102;9;T104;11;T106;13;T108;15, which gives 5 texts per
                   ' record and 50 text rows in all.
                   Dim record = Enumerable.Range(1, 10).Select(Function(k) String.Join(";", Enumerable.Range(0, 10).Select(Function(c) If(c Mod 2 = 0, "T" & k & c, CStr(c + 6))))).ToList()
                   Dim parti As New List(Of Object) From {New Bitmap(20, 20), "Vee-x", "10", "Vee-x d25", "Vuota.png", "42;29", "16;17", "Arial;8;0;1"}
                   parti.AddRange(record)
                   Dim etichetta = Cartella("MyLabel/TestImport.els")
                   File.Delete(etichetta)
                   Importa(Fel("TestImport", parti.ToArray()))
                   Assert.Contains("Import done.", Messaggi)
                   Assert.Equal({"25", "49", "17", "42", "29", "Ve"}, Righe(etichetta, "SELECT * FROM ImpostazioniEtichetta").Single().Select(Function(v) CStr(v)))
                   Dim testi = Righe(etichetta, "SELECT NumeroEtichetta, TestoEtichetta, NomeFont, StileFont, X FROM DatiEtichetta")
                   ' One row for each of the 5 texts in each of the 10 records.
                   Assert.Equal(50, testi.Count)
                   ' The first row comes from record 1, field 0 ("T10"). Label numbers therefore
                   ' start at 0, and the font name comes from the header part "Arial;8;0;1".
                   Assert.Equal({"0", "T10", "Arial", "1", "100"}, testi(0).Select(Function(v) CStr(v)))
                   ' Each text of a record keeps the size that follows it.
                   Assert.Equal({"7", "9", "11", "13", "15"}, Righe(etichetta, "SELECT DimensioneFont FROM DatiEtichetta").Take(5).Select(Function(r) CStr(r(0))))
                   ' The background table also gets one row per text, 50 in all.
                   Assert.Equal(50, Righe(etichetta, "SELECT * FROM SfondoEtichetta").Count)
                   File.Delete(etichetta)

                   ' A stream that names another type than Bitmap stops the import.
                   Importa(Fel("TestImport", New Hashtable(), "Vee-x"))
                   Assert.Contains(Messaggi, Function(m) m.Contains("Tipo non consentito"))
                   ' The query succeeds, so the .els and its DatiEtichetta table exist, but no
                   ' text was written before the stop.
                   Assert.Empty(Righe(etichetta, "SELECT * FROM DatiEtichetta"))
                   Forms.frmImporta.Close()
                   File.Delete(etichetta)
               End Sub)
    End Sub

    <Fact>
    Public Sub ImageEditWritesBlankPippoWithoutClipboardImage()
        Esegui(Sub()
                   ApriPrincipale()
                   ' With the clipboard empty there is no image to edit. Deleting the old
                   ' Pippo.png first means the Bitmap below can only load a file written by this
                   ' click.
                   Clipboard.Clear()
                   File.Delete(Cartella("MyTmp/Pippo.png"))
                   Forms.mdiPrincipale.FiltriToolStripMenuItem.PerformClick()
                   Using b As New Bitmap(Cartella("MyTmp/Pippo.png"))
                       Assert.Equal(366, b.Width)
                       Assert.Equal(Color.White.ToArgb, b.GetPixel(183, 183).ToArgb)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub BothExitItemsAndTheCloseBoxEmptyMyTmp()
        Esegui(Sub()
                   ' The three ways to leave: both exit menu items and the window's own close box.
                   Dim esci As New List(Of Action) From {
                       Sub() Forms.mdiPrincipale.ExitToolStripMenuItem.PerformClick(),
                       Sub() Forms.mdiPrincipale.ExitToolStripMenuItem1.PerformClick(),
                       Sub() Forms.mdiPrincipale.Close()}
                   For Each modo In esci
                       ApriPrincipale()
                       ' A file placed in MyTmp before each exit makes the emptying observable.
                       File.WriteAllText(Cartella("MyTmp/3.png"), "x")
                       modo()
                       Assert.Empty(Directory.GetFiles(Cartella("MyTmp")))
                       ' Either a disposed or a merely hidden main window is accepted after each
                       ' way of leaving.
                       Assert.True(Forms.mdiPrincipale.IsDisposed OrElse Not Forms.mdiPrincipale.Visible)
                   Next
               End Sub)
    End Sub
End Class
