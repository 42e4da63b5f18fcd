''' <summary>
''' Drives the new-label window, which opens with 50 previews, and checks both what it draws and
''' what it saves. The first test runs one label set through backgrounds in both fitting modes,
''' texts in four orientations, Enter, an arc text, lines pasted from a file, saving and background
''' removal. Along the way it checks the MyTmp pictures, the per-label text lists in CmbList and the
''' saved tables. The second test checks the rules around this: warnings with no selection or no
''' name, drag selection, Esc, forbidden file-name characters, the overwrite question and a family
''' with no size.
''' </summary>
Public Class NewLabelTests

    <Fact>
    Public Sub NewLabelWithBackgroundTextsArcAndImportSaves()
        Esegui(Sub()
                   Dim n = NuovaEtichetta()
                   Assert.Equal({"Vee-A", "Vee-B"}, n.ListBox2.Items.Cast(Of String))
                   ' UBound 49 means 50 previews, indexed 0 to 49.
                   Assert.Equal(49, UBound(AnteprimaEtichetta))
                   Assert.Equal("Vee-A-d25", n.txtNomeEtichetta.Text)
                   ' Previews 0 and 1 are selected, so everything that follows goes to both; this
                   ' is why the saved backgrounds at the end are labels 0 and 1.
                   Solleva(AnteprimaEtichetta(0), "OnClick", EventArgs.Empty)
                   Solleva(AnteprimaEtichetta(1), "OnClick", EventArgs.Empty)

                   ' A tall red picture: inscribed it leaves the corners white, proportional it covers them.
                   Rispondi(ScegliFile(Immagine(50, 100, Color.Red)))
                   n.TabControl1.SelectedIndex = 1
                   n.cmdLoadImg.PerformClick()
                   ' The background of label 0 is kept as MyTmp/0.png. Point 100,100 is read as
                   ' its centre and 3,3 as a corner.
                   Dim sfondo = Cartella("MyTmp/0.png")
                   Assert.Equal(Color.Red.ToArgb, Pixel(sfondo, 100, 100))
                   Assert.Equal(Color.White.ToArgb, Pixel(sfondo, 3, 3))
                   n.chkCircoscritta.Checked = True
                   ' The Click event, not the change of Checked, reloads the last picture in the
                   ' new mode, so the box is set first and then clicked.
                   Solleva(n.chkCircoscritta, "OnClick", EventArgs.Empty)
                   Assert.Equal(Color.Red.ToArgb, Pixel(sfondo, 3, 3))
                   ' No file with MyTmp in its name may appear beside the startup folder, as one
                   ' would if a path were joined with a backslash on a system whose separator is
                   ' "/".
                   Assert.Empty(Directory.GetFiles(Path.GetDirectoryName(Application.StartupPath), "*MyTmp*"))

                   n.TabControl1.SelectedIndex = 2
                   ' An unusual blue makes the texts easy to find in the preview after the
                   ' background is reloaded.
                   FontColor = Color.FromArgb(10, 20, 250)
                   ' Each orientation writes Hello at 120,120 on the large preview, adding one
                   ' entry to each selected label's list.
                   For Each rb In {n.rbOrienta1, n.rbOrienta2, n.rbOrienta3, n.rbOrienta4}
                       rb.Checked = True
                       n.txtEtichetta.Text = "Hello"
                       Solleva(n.picReale, "OnMouseDown", Mouse(120, 120))
                   Next
                   n.rbOrienta1.Checked = True
                   n.txtEtichetta.Text = "Enter"
                   ' Enter, character 13, writes the text as a fifth entry, with orientation 1.
                   Solleva(n.txtEtichetta, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
                   ' Field 7 of each entry of label 0 holds the angle: 0, 90, -90 and -180 for the
                   ' four orientations, then 0 for the Enter text.
                   Assert.Equal({"0", "90", "-90", "-180", "0"}, CmbList(0).Cast(Of String).Select(Function(r) r.Split(";"c)(7)))
                   ' Reloading the background draws the texts again in their own colour.
                   n.chkCircoscritta.Checked = False
                   Solleva(n.chkCircoscritta, "OnClick", EventArgs.Empty)
                   Dim anteprima = CType(AnteprimaEtichetta(0).Image, Bitmap)
                   ' Some pixel in the middle row of preview 0 must be the blue, which shows the
                   ' reload drew the texts again in their own colour.
                   Assert.Contains(Color.FromArgb(10, 20, 250).ToArgb, Enumerable.Range(0, anteprima.Width).Select(Function(x) anteprima.GetPixel(x, anteprima.Height \ 2).ToArgb))
                   ' Reset so that the texts written later are black.
                   FontColor = Color.Black

                   n.txtEtichetta.Text = "ARC"
                   Rispondi(Function(f)
                                If Not TypeOf f Is els.TestoArcuato Then Return False
                                ' A division count typed as 0 is taken as 1.
                                CType(f, els.TestoArcuato).NumericUpDown1.Text = "0"
                                CType(f, els.TestoArcuato).OK_Button.PerformClick()
                                Return True
                            End Function)
                   n.rbOrienta5.Checked = True
                   Solleva(n.rbOrienta5, "OnClick", EventArgs.Empty)
                   ' Fields 1 and 10 of label 1's last entry hold the text and its type, A for an
                   ' arc.
                   Assert.Equal("ARC;A", String.Join(";", CmbList(1).Cast(Of String).Last().Split(";"c).Where(Function(c, k) k = 1 OrElse k = 10)))

                   Dim linee = Path.Combine(Path.GetTempPath(), "els-test-lines.txt")
                   File.WriteAllLines(linee, {"first", "second", "third"})
                   Rispondi(ScegliFile(linee))
                   ' Each line of the file goes to one selected label in turn: the first to label
                   ' 0, the second to label 1.
                   n.btnPaste.PerformClick()
                   Assert.Equal("first", CmbList(0).Cast(Of String).Last().Split(";"c)(1))
                   Assert.Equal("second", CmbList(1).Cast(Of String).Last().Split(";"c)(1))

                   n.txtNomeEtichetta.Text = "TestNew"
                   Dim etichetta = Cartella("MyLabel/TestNew.els")
                   ' Deleting the file first keeps the save from asking about overwriting.
                   File.Delete(etichetta)
                   n.cmdSalva.PerformClick()
                   Assert.Contains("Label saved.", Messaggi)
                   Assert.Equal("25", Righe(etichetta, "SELECT DimensioneValvola FROM ImpostazioniEtichetta").Single()(0))
                   ' The table holds one DatiEtichetta row for each list entry of both labels.
                   Assert.Equal(CmbList(0).Count + CmbList(1).Count, Righe(etichetta, "SELECT * FROM DatiEtichetta").Count)
                   Assert.Equal({"0", "1"}, Righe(etichetta, "SELECT NumeroEtichetta FROM SfondoEtichetta ORDER BY 1").Select(Function(r) CStr(r(0))))

                   n.TabControl1.SelectedIndex = 1
                   ' Removing the background after saving turns the centre of MyTmp/0.png white.
                   n.btnRimuoviSfondo.PerformClick()
                   Assert.Equal(Color.White.ToArgb, Pixel(sfondo, 100, 100))
                   n.Close()
                   File.Delete(etichetta)
               End Sub)
    End Sub

    <Fact>
    Public Sub SelectionAndSavingRules()
        Esegui(Sub()
                   Dim n = NuovaEtichetta()
                   ' Coming back from a dialog keeps the chosen size.
                   Solleva(n, "OnActivated", EventArgs.Empty)
                   Assert.Equal("25", n.lblDCorrispondente.Text)
                   ' Writing with no label selected only warns.
                   n.txtEtichetta.Text = "x"
                   ' With no preview selected, a press on the large preview only shows the
                   ' warning, and every text list stays empty.
                   Solleva(n.picReale, "OnMouseDown", Mouse(10, 10))
                   Assert.Equal({"Select at least one label."}, Messaggi)
                   Assert.All(CmbList, Sub(l) Assert.Empty(l))

                   ' A drag adds every preview that its rectangle touches; Esc clears them all.
                   Solleva(AnteprimaEtichetta(20), "OnClick", EventArgs.Empty)
                   ' Preview 0's area is converted into Panel1 coordinates, because the panel's
                   ' mouse events use them.
                   Dim r = n.Panel1.RectangleToClient(AnteprimaEtichetta(0).RectangleToScreen(AnteprimaEtichetta(0).ClientRectangle))
                   Solleva(n.Panel1, "OnMouseDown", Mouse(r.Left - 2, r.Top - 2))
                   Solleva(n.Panel1, "OnMouseMove", Mouse(r.Right + 15, r.Top + 4))
                   ' The drag runs from just above and left of preview 0 to 15 beyond its right
                   ' edge and 4 below its top, touching previews 0 and 10. Preview 20 was clicked
                   ' earlier and stays selected, so the result is 0, 10 and 20.
                   Solleva(n.Panel1, "OnMouseUp", Mouse(r.Right + 15, r.Top + 4))
                   Assert.Equal({0, 10, 20}, Enumerable.Range(0, 50).Where(Function(k) AnteprimaEtichetta(k).BorderStyle = BorderStyle.FixedSingle))
                   ' Esc on the window clears every selection.
                   Solleva(n, "OnKeyDown", New KeyEventArgs(Keys.Escape))
                   Assert.False(ChkEtichetteSelezionate())

                   ' Characters that a file name can't hold are kept out of the label name.
                   For Each c In "\/:*""<>|"
                       Dim tasto As New KeyPressEventArgs(c)
                       Solleva(n.txtNomeEtichetta, "OnKeyPress", tasto)
                       ' Each forbidden character must come back as ChrW(0), so it never reaches
                       ' the text box.
                       Assert.Equal(ChrW(0), tasto.KeyChar)
                   Next

                   ' Cleared so that only the empty-name warning is checked next.
                   Messaggi.Clear()
                   n.txtNomeEtichetta.Text = ""
                   n.cmdSalva.PerformClick()
                   Assert.Equal({"Type a name for the label."}, Messaggi)

                   ' An existing label is replaced only after Yes.
                   n.txtNomeEtichetta.Text = "TestTwice"
                   Dim etichetta = Cartella("MyLabel/TestTwice.els")
                   ' A plain text file at the label's path makes the name already taken. After No
                   ' it must be untouched; after Yes it is replaced by a database with one
                   ' settings row.
                   File.WriteAllText(etichetta, "old")
                   Rispondi(Premi(DialogResult.No))
                   n.cmdSalva.PerformClick()
                   Assert.Equal("old", File.ReadAllText(etichetta))
                   Rispondi(Premi(DialogResult.Yes))
                   n.cmdSalva.PerformClick()
                   Assert.Single(Righe(etichetta, "SELECT * FROM ImpostazioniEtichetta"))

                   ' Another family leaves no size: the mouse over the preview draws the crosshair alone.
                   n.ListBox2.SelectedIndex = 1
                   ' The Click event applies the newly chosen family, and this family leaves the
                   ' size label empty.
                   Solleva(n.ListBox2, "OnClick", EventArgs.Empty)
                   Assert.Equal("", n.lblDCorrispondente.Text)
                   Solleva(n.picReale, "OnMouseMove", Mouse(50, 50))
                   n.Close()
                   ' Deleted so that the next run starts without this label.
                   File.Delete(etichetta)
               End Sub)
    End Sub
End Class
