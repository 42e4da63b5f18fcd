' Imports a label layout from a binary .fel file into a new .els database built from a template.
' btnCarica_Click picks the file and proposes a label name, which enables btnImporta. ReadFromFile
' then reads the values from the stream in a fixed order: a bitmap, header strings, then one
' record per label. It writes a settings row and one row per text line through a Jet OLE DB
' connection held in the shared cn. It renders the saved preview image once per label slot.
Imports System.Data.OleDb
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

Public Class frmImporta

    ''' <summary>
    ''' Limits which types the formatter can create: only the Bitmap type name resolves, and any
    ''' other name raises SerializationException, which ends ReadFromFile in its Catch block.
    ''' </summary>
    Private Class BinderEtichetta
        Inherits System.Runtime.Serialization.SerializationBinder

        Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
            If typeName = GetType(Bitmap).FullName Then
                Return GetType(Bitmap)
            End If
            Throw New System.Runtime.Serialization.SerializationException("Tipo non consentito: " & typeName)
        End Function
    End Class

    ''' <summary>
    ''' The Deserialize calls must follow the order the stream was written in, because each call
    ''' consumes the next object and a wrong order would mismatch types or fields.
    ''' </summary>
    Private Sub ReadFromFile(ByVal FileName As String)
        Dim fileStream As FileStream = Nothing
        Try
            ' The label name from the text box becomes the .els file name. Answering No leaves the
            ' existing file untouched and exits before anything is read or copied.
            If IO.File.Exists(Application.StartupPath & "\MyLabel\" & txtNomeEtichetta.Text & ".els") Then
                If MessageBox.Show(txtNomeEtichetta.Text & ".fel " & LeggiLingua("6003"), "easyfit labeling system", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
                    IO.File.Delete(Application.StartupPath & "\MyLabel\" & txtNomeEtichetta.Text & ".els")
                Else
                    Exit Sub
                End If
            End If

            ' The new label database is a copy of etim.dll, so the tables inserted into below must
            ' already exist in that template.
            FileSystem.FileCopy(Application.StartupPath & "\etim.dll", Application.StartupPath & "\MyLabel\" & txtNomeEtichetta.Text & ".els")
            fileStream = New System.IO.FileStream(FileName, System.IO.FileMode.Open)
            Dim binaryFormatter As BinaryFormatter = New BinaryFormatter
            binaryFormatter.Binder = New BinderEtichetta

            ' The first object is the preview image. It is saved to MyTmp so that CaricaPic can
            ' load it from disk later.
            Dim bmp As Bitmap = DirectCast(binaryFormatter.Deserialize(fileStream), Bitmap)
            PictureBox1.Image = bmp
            PictureBox1.Image.Save(Application.StartupPath & "/MyTmp/Peter.png")



            Dim VeeX As String = binaryFormatter.Deserialize(fileStream)
            ' The label count decides two things: how many records the loop at the end of the
            ' stream reads, and the slot total ni.
            Dim Numetichette As Integer = CStr(binaryFormatter.Deserialize(fileStream))
            Dim ni As String
            ' For example, a count of 10 gives ni = 49, so the progress bar runs to 49 and
            ' CaricaPic runs for slots 0 to 49. Any other count gives 39.
            If Numetichette = 10 Then
                ni = 49
            Else
                ni = 39
            End If


            ProgressBar1.Maximum = ni

            Dim MyTipoValvola As String = binaryFormatter.Deserialize(fileStream)
            Dim x As String = ""
            Dim y As String = ""
            ' Each of the six known valve strings sets x and y to the same coordinate string, for
            ' example "...d32" gives "118". It also reduces the valve type to its diameter digits.
            ' Unknown strings leave x and y empty and the type unchanged.
            If MyTipoValvola = "Vee-x d20" Then
                x = "82,5"
                y = "82,5"
                MyTipoValvola = "20"
            ElseIf MyTipoValvola = "Vee-x d25" Then
                x = "100"
                y = "100"
                MyTipoValvola = "25"
            ElseIf MyTipoValvola = "Vee-x d32" Then
                x = "118"
                y = "118"
                MyTipoValvola = "32"
            ElseIf MyTipoValvola = "Vee-x d40" Then
                x = "136"
                y = "136"
                MyTipoValvola = "40"
            ElseIf MyTipoValvola = "Vee-x d50" Then
                x = "159,5"
                y = "159,5"
                MyTipoValvola = "50"
            ElseIf MyTipoValvola = "Vee-x d63" Then
                x = "183"
                y = "183"
                MyTipoValvola = "63"
            End If

            Dim Mytipoetichetta As String = binaryFormatter.Deserialize(fileStream)
            Dim MySplitTipoEtichetta() As String
            ' The value "Vuota.png" leaves TipoEtichetta as it was. Any other value must contain a
            ' ';', and the part after it is stored.
            If Mytipoetichetta <> "Vuota.png" Then
                MySplitTipoEtichetta = Split(Mytipoetichetta, ";")
                TipoEtichetta = MySplitTipoEtichetta(1)
            End If

            ' The location string is "X;Y", and it fills the shared offsets dX and dY.
            Dim LocationMat As String = binaryFormatter.Deserialize(fileStream)
            Dim MySplitLocation() As String
            MySplitLocation = Split(LocationMat, ";")
            dX = MySplitLocation(0)
            dY = MySplitLocation(1)

            Dim DimMat As String = binaryFormatter.Deserialize(fileStream)
            Dim MySplitDim() As String
            MySplitDim = Split(DimMat, ";")
            ' Only the second field of the dimension string is used, converted with CInt.
            DimImgMM = CInt(MySplitDim(1))


            cn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\MyLabel\" & txtNomeEtichetta.Text & ".els;Jet OLEDB:Database Password=<database-password>;")
            cn.Open()
            Dim cmd As OleDbCommand
            cmd = New OleDbCommand
            cmd.Connection = cn
            ' Parameters are positional in OLE DB, so the AddWithValue order must match the column
            ' order. TipoValvola is a fixed literal.
            cmd.CommandText = "INSERT INTO ImpostazioniEtichetta (DimensioneValvola,NumeroEtichette,InterasseEtichette,SpostamentoX,SpostamentoY,TipoValvola) " _
                            & "VALUES (?,?,?,?,?,'Ve')"
            cmd.Parameters.AddWithValue("@DimensioneValvola", MyTipoValvola)
            cmd.Parameters.AddWithValue("@NumeroEtichette", ni)
            cmd.Parameters.AddWithValue("@InterasseEtichette", CStr(DimImgMM))
            cmd.Parameters.AddWithValue("@SpostamentoX", CStr(dX))
            cmd.Parameters.AddWithValue("@SpostamentoY", CStr(dY))
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            Dim Base() As String

            ' The loop runs Numetichette + 1 times, because record 0 is the base record holding
            ' shared font data.
            For i As Integer = 0 To Numetichette
                Dim VeeTotale As String = binaryFormatter.Deserialize(fileStream)
                Dim MySplitVee() As String
                MySplitVee = Split(VeeTotale, ";")
                If i = 0 Then
                    Label2.Text = VeeTotale
                    ' Base keeps the font name at index 0 and the style at index 3 for every row
                    ' inserted later.
                    Base = Split(Label2.Text, ";")
                Else

                    ' Each later record needs at least ten ';'-separated fields, read as five
                    ' text;size pairs. A count of 10 therefore fills 50 list entries.
                    ListBox1.Items.Add(MySplitVee(0) & ";" & MySplitVee(1))
                    ListBox1.Items.Add(MySplitVee(2) & ";" & MySplitVee(3))
                    ListBox1.Items.Add(MySplitVee(4) & ";" & MySplitVee(5))
                    ListBox1.Items.Add(MySplitVee(6) & ";" & MySplitVee(7))
                    ListBox1.Items.Add(MySplitVee(8) & ";" & MySplitVee(9))
                End If
            Next i

            Dim testo As String
            Dim contatore As Integer
            Dim tx As String
            ' The list items drive the inserts, and contatore gives each row a zero-based
            ' NumeroEtichetta matching its list position.
            For Each tx In ListBox1.Items
                ProgressBar1.Value = contatore
                Dim MySplitVee() As String
                MySplitVee = Split(tx.ToString, ";")
                ' An empty text is stored as a single space rather than an empty string.
                If MySplitVee(0) <> "" Then
                    testo = MySplitVee(0)
                Else
                    testo = " "
                End If

                cmd.Connection = cn
                cmd.Parameters.Clear()
                ' Colour, angle and writing type are fixed literals. Only the font, size,
                ' position, text and IC values vary per row.
                cmd.CommandText = "INSERT INTO DatiEtichetta (NumeroEtichetta,NomeFont,DimensioneFont,StileFont,ColoreFont,AngoloFont,X,Y,TipoScritta,TestoEtichetta,IC) " _
                                                & "VALUES (?,?,?,?,'Black','0 ',?,?,'L',?,?)"
                cmd.Parameters.AddWithValue("@NumeroEtichetta", CStr(contatore))
                cmd.Parameters.AddWithValue("@NomeFont", Base(0))
                cmd.Parameters.AddWithValue("@DimensioneFont", MySplitVee(1))
                cmd.Parameters.AddWithValue("@StileFont", Base(3))
                cmd.Parameters.AddWithValue("@X", x)
                ' Y is stored with a trailing space appended to the coordinate string.
                cmd.Parameters.AddWithValue("@Y", y & " ")
                cmd.Parameters.AddWithValue("@TestoEtichetta", testo)
                cmd.Parameters.AddWithValue("@IC", TipoEtichetta & "")
                cmd.ExecuteNonQuery()
                cmd.Dispose()

                contatore += 1
            Next


            ' CInt(ni) is taken because ni holds a string. The loop includes both ends, so it
            ' makes ni + 1 calls.
            For i = 0 To CInt(ni)
                Call CaricaPic(Application.StartupPath & "\MyTmp\Peter.png", i.ToString)

            Next


            ' The stream and the connection are closed only after every insert and image load has
            ' finished. The form then closes after the confirmation message.
            fileStream.Close()
            cn.Close()
            cn.Dispose()

            MessageBox.Show(LeggiLingua("9005"), "easyfit labeling system", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()

        Catch ex As Exception
            ' On any failure the stream is closed if it was opened, the connection is closed, and
            ' the error is shown. The form stays open so the import can be retried.
            If Not fileStream Is Nothing Then fileStream.Close()
            cn.Close()
            MessageBox.Show("Error: " & ex.Message, "easyfit labelling system", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub


    ''' <summary>
    ''' Label1 keeps the full path for ReadFromFile.
    ''' </summary>
    Private Sub btnCarica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCarica.Click
        Try
            With OpenFileDialog1
                .Filter = "easyfit labelling system v1 (*.fel)|*.fel"
                .FileName = ""
            End With
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Label1.Text = OpenFileDialog1.FileName

                ' The last four characters (".fel") and the directory are stripped, so
                ' "C:\x\Door.fel" proposes "Door".
                txtNomeEtichetta.Text = System.IO.Path.GetFileName(Mid(OpenFileDialog1.FileName, 1, Len(OpenFileDialog1.FileName) - 4))
                btnImporta.Enabled = True
            End If
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "easyfit labelling system", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub

    Private Sub btnChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChiudi.Click
        Me.Close()
    End Sub

    Private Sub btnImporta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImporta.Click
        ' DoEvents lets pending UI messages run before the long import starts on the UI thread.
        Windows.Forms.Application.DoEvents()
        ReadFromFile(Label1.Text)
    End Sub

    ''' <summary>
    ''' Captions come from the language table through LeggiLingua keys.
    ''' </summary>
    Private Sub frmImporta_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = LeggiLingua("9000")
        GroupBox1.Text = LeggiLingua("9001")
        GroupBox2.Text = LeggiLingua("9002")
        btnImporta.Text = LeggiLingua("9003")
        btnChiudi.Text = LeggiLingua("9004")
    End Sub

    ''' <summary>
    ''' The import stays disabled while the name is empty, because that name forms the .els file
    ''' path.
    ''' </summary>
    Private Sub txtNomeEtichetta_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNomeEtichetta.TextChanged
        If Len(txtNomeEtichetta.Text) > 0 Then
            btnImporta.Enabled = True
        Else
            btnImporta.Enabled = False
        End If
    End Sub

   
End Class
