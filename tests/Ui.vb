Imports System.Reflection

''' <summary>
''' Runs every test on one thread: the program's default form instances (My.Forms) belong to the
''' thread that made them. Modal windows are answered from a Forms timer on that thread.
''' </summary>
Friend Module Ui
    Private ReadOnly Coda As New System.Collections.Concurrent.BlockingCollection(Of Action)
    Private ReadOnly Risposte As New Queue(Of Func(Of Form, Boolean))
    Private Filo As Threading.Thread
    Private Orologio As Timer
    ''' <summary>Texts of the message boxes shown, answered or not.</summary>
    Friend ReadOnly Messaggi As New List(Of String)

    Friend ReadOnly Property Forms As els.My.MyProject.MyForms
        Get
            Return els.My.MyProject.Forms
        End Get
    End Property

    Friend Function Cartella(nome As String) As String
        Return Path.Combine(Application.StartupPath, nome)
    End Function

    Sub Esegui(body As Action)
        SyncLock Coda
            If Filo Is Nothing Then
                Environment.CurrentDirectory = Application.StartupPath
                ' Mono's file dialog opens in the folder it last used, kept in ~/.mono/mwf_config, and
                ' refuses every name while that folder is gone: it starts in the temporary folder.
                Dim mwf = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), ".mono")
                Directory.CreateDirectory(mwf)
                File.WriteAllText(Path.Combine(mwf, "mwf_config"), "<MWFConfig><FileDialog><value name=""LastFolder"" type=""string"">" & Path.GetTempPath() & "</value></FileDialog></MWFConfig>")
                Filo = New Threading.Thread(Sub()
                                                For Each a In Coda.GetConsumingEnumerable()
                                                    a()
                                                Next
                                            End Sub) With {.IsBackground = True}
                Filo.SetApartmentState(Threading.ApartmentState.STA)
                Filo.Start()
            End If
        End SyncLock
        Dim errore As Exception = Nothing
        Dim fatto As New Threading.ManualResetEventSlim
        Coda.Add(Sub()
                     Try
                         If Orologio Is Nothing Then
                             Orologio = New Timer With {.Interval = 100}
                             AddHandler Orologio.Tick, AddressOf Rispondi
                             Orologio.Start()
                         End If
                         Messaggi.Clear()
                         Risposte.Clear()
                         body()
                         Application.DoEvents()
                     Catch ex As Exception
                         errore = ex
                         Console.WriteLine("Messages shown: " & String.Join(" | ", Messaggi))
                     Finally
                         ' Each test ends the program's windows, so the next one starts afresh; a main
                         ' window left open would also crash Mono at exit in a finalizer.
                         For Each m In Application.OpenForms.OfType(Of els.mdiPrincipale).ToArray()
                             m.Close()
                         Next
                         fatto.Set()
                     End Try
                 End Sub)
        If Not fatto.Wait(TimeSpan.FromMinutes(5)) Then Throw New TimeoutException()
        If errore IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(errore).Throw()
    End Sub

    ''' <summary>Queues the answers to the next modal windows, in order.</summary>
    Sub Rispondi(ParamArray risposta() As Func(Of Form, Boolean))
        For Each r In risposta
            Risposte.Enqueue(r)
        Next
    End Sub

    Private Sub Rispondi(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If Not f.Modal Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                Messaggi.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
            End If
            If Risposte.Count > 0 AndAlso Risposte.Peek()(f) Then
                Risposte.Dequeue()
            ElseIf f.GetType().Name = "MessageBoxForm" Then
                f.DialogResult = DialogResult.OK
            End If
        Next
    End Sub

    ''' <summary>Answers a message box with the given button.</summary>
    Function Premi(risultato As DialogResult) As Func(Of Form, Boolean)
        Return Function(f)
                   If f.GetType().Name <> "MessageBoxForm" Then Return False
                   f.DialogResult = risultato
                   Return True
               End Function
    End Function

    ''' <summary>Types a path into an open or save file dialog and confirms it.</summary>
    Function ScegliFile(percorso As String) As Func(Of Form, Boolean)
        Return Function(f)
                   If f.GetType().Name <> "DialogForm" Then Return False
                   Dim nome = f.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                   nome.Text = percorso
                   f.Controls.OfType(Of Button).First(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
                   Return True
               End Function
    End Function

    ''' <summary>Shows the main window as the start does, with els.tps present unless asked.</summary>
    Sub ApriPrincipale()
        If Not File.Exists("els.tps") Then File.WriteAllText("els.tps", "")
        If Not Forms.mdiPrincipale.Visible Then Forms.mdiPrincipale.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>Opens the new-label window from the toolbar and chooses family Vee-A, size 25.</summary>
    Function NuovaEtichetta() As els.frmNuovaEtichetta
        ApriPrincipale()
        Forms.mdiPrincipale.NewToolStripButton.PerformClick()
        Dim n = Forms.frmNuovaEtichetta
        n.lstDiametri.SelectedItem = "25"
        Solleva(n.lstDiametri, "OnClick", EventArgs.Empty)
        Return n
    End Function

    ''' <summary>
    ''' Makes MyLabel\nome.els with the new-label window: size 25, and on each of the given labels
    ''' the background png, when there is one, and the straight text testo in its upper half.
    ''' </summary>
    Sub SalvaEtichetta(nome As String, testo As String, png As String, ParamArray etichette() As Integer)
        File.Delete(Cartella("MyLabel/" & nome & ".els"))
        Dim n = NuovaEtichetta()
        For Each k In etichette
            Solleva(AnteprimaEtichetta(k), "OnClick", EventArgs.Empty)
        Next
        If png IsNot Nothing Then
            Rispondi(ScegliFile(png))
            Solleva(n.cmdLoadImg, "OnClick", EventArgs.Empty)
        End If
        n.txtEtichetta.Text = testo
        Solleva(n.picReale, "OnMouseDown", Mouse(n.picReale.Width \ 2, n.picReale.Height \ 5))
        n.txtNomeEtichetta.Text = nome
        Solleva(n.cmdSalva, "OnClick", EventArgs.Empty)
        n.Close()
        Assert.Equal({"Label saved."}, Messaggi)
        Messaggi.Clear()
    End Sub

    ''' <summary>Starts the main window again, as a new start of the program does, doing
    ''' "intanto" between the two.</summary>
    Sub Riavvia(Optional intanto As Action = Nothing)
        Forms.mdiPrincipale.Close()
        If intanto IsNot Nothing Then intanto()
        Forms.mdiPrincipale.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>Raises a control's event as the user's mouse or keyboard would, e.g. "OnClick".</summary>
    Sub Solleva(c As Control, metodo As String, args As EventArgs)
        c.GetType().GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {args})
    End Sub

    Function Mouse(x As Integer, y As Integer) As MouseEventArgs
        Return New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)
    End Function
    ''' <summary>Reads the rows of a query on a saved .els with SQLite itself.</summary>
    Function Righe(file As String, sql As String) As List(Of Object())
        Dim r As New List(Of Object())
        Using cn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & file)
            cn.Open()
            Using cmd As New Mono.Data.Sqlite.SqliteCommand(sql, cn), rd = cmd.ExecuteReader()
                While rd.Read()
                    Dim v(rd.FieldCount - 1) As Object
                    rd.GetValues(v)
                    r.Add(v)
                End While
            End Using
        End Using
        Return r
    End Function

    ''' <summary>Writes a w x h PNG of one colour in a temporary folder.</summary>
    Function Immagine(w As Integer, h As Integer, colore As Color) As String
        Dim p = Path.Combine(Path.GetTempPath(), "els-test-" & w & "x" & h & "-" & colore.Name & ".png")
        Using b As New Bitmap(w, h), g = Graphics.FromImage(b)
            g.Clear(colore)
            b.Save(p, Imaging.ImageFormat.Png)
        End Using
        Return p
    End Function

    Function Pixel(file As String, x As Integer, y As Integer) As Integer
        Using b As New Bitmap(file)
            Return b.GetPixel(x, y).ToArgb()
        End Using
    End Function
End Module
