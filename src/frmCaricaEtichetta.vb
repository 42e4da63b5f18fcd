' Lets the user open a saved label file, preview its labels, select some of them by dragging a
' rectangle, and print the selected ones to a chosen printer. Loading runs through
' CaricaEtichetta, which opens the file as a Jet database, reads its settings table and then calls
' CaricaSfondi and CaricaTesti. Printing runs through btnStampa_Click and the PrintPage handler,
' which reads each selected preview's image back from MyTmp by its array index. The shared array
' AnteprimaEtichetta links these steps: a preview counts as selected when its border is
' FixedSingle, and its Tag holds its grid position. The printer choice is saved as a list index in
' fl.prn, and printing is enabled only when a page-setup file names that printer.
Imports System.IO
Imports System.Data.OleDb
Imports System.Drawing.Printing


Public Class frmCaricaEtichetta
    ''' <summary>
    ''' DimValvola and NumeroArray keep the values from the last settings row read, and DimValvola
    ''' later selects the print offsets.
    ''' </summary>
    Dim DimValvola As String, NumeroArray As String
    ''' <summary>
    ''' Drag state for the selection rectangle: the start and end points are in screen coordinates,
    ''' and theRectangle is reset to Empty after each drag.
    ''' </summary>
    Dim isDrag As Boolean
    Dim theRectangle As Rectangle
    Dim startPoint As Point
    Dim endpoint As Point
    ''' <summary>
    ''' True when the file to load is a full path from the browse dialog rather than a name inside
    ''' MyLabel.
    ''' </summary>
    Dim Sfoglia As Boolean
    ''' <summary>
    ''' Guards printing: it is cleared before each load and set only after a load completes without
    ''' error.
    ''' </summary>
    Dim EtichettaCaricata As Boolean

    Public Sub New()
        InitializeComponent()
        ' These two handlers have no Handles clause, so they are attached here.
        AddHandler Panel1.MouseUp, AddressOf Panel1_MouseUp
        AddHandler Panel1.MouseMove, AddressOf Panel1_MouseMove
    End Sub

    Private Sub frmCaricaEtichetta_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        AttivoMenu()
        PulisciCartella()
        ' Resetting the shared arrays to Nothing lets the Nothing checks in the Escape key handler
        ' and CaricaEtichetta treat the next opening of the form as having no previews.
        AnteprimaEtichetta = Nothing
        SoloSfondo = Nothing
    End Sub

    Private Sub frmCaricaEtichetta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' The Escape character has code 27, the same value as Keys.Escape, so the comparison below
        ' works.
        Dim KeyAscii As Short = Asc(e.KeyChar)
        ' Escape clears the selection borders from every preview.
        If KeyAscii = Keys.Escape Then
            If AnteprimaEtichetta Is Nothing Then
                Exit Sub
            Else
                For i = 0 To UBound(AnteprimaEtichetta)
                    AnteprimaEtichetta(i).BorderStyle = BorderStyle.None
                Next
            End If
        End If
    End Sub

    Private Sub frmCaricaEtichetta_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            PulisciCartella()
            GroupBox2.Text = LeggiLingua("7000")
            GroupBox4.Text = LeggiLingua("4001")
            btnCarica.Text = LeggiLingua("7001")
            btnChiudi.Text = LeggiLingua("7002")
            btnStampa.Text = LeggiLingua("7003")
            btnSfoglia.Text = LeggiLingua("7005")
            Me.Text = LeggiLingua("7004")
            Label1.Text = LeggiLingua("6002")

            ' If MyLabel is missing, GetFiles throws and the rest of Load, including restoring the
            ' printer, is skipped.
            Dim di As New IO.DirectoryInfo(Application.StartupPath & "\MyLabel")
            Dim aryFi As IO.FileInfo() = di.GetFiles("*.els")
            Dim fi As IO.FileInfo
            ListBox1.Items.Clear()
            For Each fi In aryFi
                ListBox1.Items.Add(fi.Name)
            Next

            Dim Nome As String
            cboInstalledPrinters.Items.Clear()
            For Each Nome In System.Drawing.Printing.PrinterSettings.InstalledPrinters
                cboInstalledPrinters.Items.Add(Nome)
            Next
            If File.Exists(Application.StartupPath & "\fl.prn") Then
                Dim IndexStampante As Integer
                Dim R As StreamReader = New StreamReader(Application.StartupPath & "\fl.prn")
                ' Only the last line read is kept. An empty file leaves the index at 0, and text
                ' that is not a number throws when it is converted to Integer.
                Do While Not R.EndOfStream
                    IndexStampante = R.ReadLine()
                Loop
                R.Close()
                R.Dispose()
                ' Setting SelectedIndex raises SelectedIndexChanged, which also runs
                ' CaricaConfigurazione. An index beyond the printer list throws and is caught
                ' below.
                cboInstalledPrinters.SelectedIndex = IndexStampante
                CaricaConfigurazione(cboInstalledPrinters.SelectedItem.ToString)
            End If
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "easyfit labelling system", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Each .fpl file is read in turn with ReadCfgFile, which sets StampanteInUso, and the result
    ''' is compared with the combo's current selection. The first match enables printing and stops
    ''' with that file's settings left loaded. A file that does not match clears StampanteInUso and
    ''' shows the gold warning. For example, with three files where the second matches, the first
    ''' turns the panel gold and the second turns it gray again and exits. With no files, the
    ''' current state is left as it is.
    ''' </summary>
    Sub CaricaConfigurazione(ByVal Stampante As String)
        Try
            Dim diCfg As New IO.DirectoryInfo(Application.StartupPath & "\MyPageSetup")
            Dim aryFi As IO.FileInfo() = diCfg.GetFiles("*.fpl")
            Dim fi As IO.FileInfo
            For Each fi In aryFi
                ReadCfgFile(Application.StartupPath & "\MyPageSetup\" & fi.Name)
                If StampanteInUso = cboInstalledPrinters.SelectedItem.ToString Then
                    btnStampa.Enabled = True
                    Label1.ForeColor = Color.White
                    Label1.BackColor = Color.Gray
                    Panel3.BackColor = Color.Gray
                    Label1.Text = LeggiLingua("6002")
                    Exit Sub
                Else
                    btnStampa.Enabled = False
                    StampanteInUso = String.Empty
                    Label1.ForeColor = Color.Black
                    Label1.BackColor = Color.Gold
                    Panel3.BackColor = Color.Gold
                    Label1.Text = LeggiLingua("6004")
                End If
            Next
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "easyfit labelling system", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    Private Sub ListBox1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.DoubleClick
        Try
            If ListBox1.Text = "" Then
                Exit Sub
            End If
            ' Cleared first so printing stays blocked if this load fails.
            EtichettaCaricata = False
            CaricaEtichetta(ListBox1.Text)
        Catch ex As Exception
            Cursor = Cursors.Default
            MessageBox.Show("Error: " & ex.Message, "easyfit labelling system", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    Private Sub CaricaEtichetta(ByVal MyFile As String)
        ' The progress bar has four steps. Step 3 is never set, so it jumps from 2 to 4 after the
        ' backgrounds.
        mdiPrincipale.ToolStripProgressBar1.Value = 0
        mdiPrincipale.ToolStripProgressBar1.Maximum = 4
        mdiPrincipale.ToolStripProgressBar1.Visible = True
        mdiPrincipale.StatusStrip.Refresh()
        Me.Cursor = Cursors.WaitCursor
        Try
            PulisciCartella()
            ' Previews from a previously loaded label are removed before new ones are built.
            If AnteprimaEtichetta Is Nothing Then
            Else
                RimuoviEtichette(UBound(AnteprimaEtichetta), Panel1, Panel4)
            End If

            If Sfoglia = False Then
                cn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & System.Windows.Forms.Application.StartupPath & "\MyLabel\" & MyFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
            Else
                cn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & MyFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
            End If

            ' Reset before opening, so a later load from the list uses the MyLabel path even if
            ' this load fails.
            Sfoglia = False
            cn.Open()
            mdiPrincipale.ToolStripProgressBar1.Value = 1
            Dim sqlTavole As String
            Dim cmdTavole As OleDbCommand
            Dim drTavole As OleDbDataReader

            sqlTavole = "SELECT * FROM ImpostazioniEtichetta"
            cmdTavole = New OleDbCommand(sqlTavole, cn)

            drTavole = cmdTavole.ExecuteReader()
            ' Each row reruns ImpostaEtichette. With more than one row, the values from the last
            ' row are the ones kept.
            While drTavole.Read() = True
                ImpostaEtichette(drTavole("DimensioneValvola").ToString, PictureBox1, Me)
                DimValvola = drTavole("DimensioneValvola").ToString
                NumeroArray = drTavole("NumeroEtichette").ToString
            End While
            cmdTavole.Dispose()
            drTavole.Close()

            mdiPrincipale.ToolStripProgressBar1.Value = 2

            ' cn is still open here and is closed only after CaricaTesti finishes.
            CaricaSfondi()

            mdiPrincipale.ToolStripProgressBar1.Value = 4


            CaricaTesti(True)
            cn.Close()
            cn.Dispose()
            EtichettaCaricata = True
            mdiPrincipale.ToolStripProgressBar1.Visible = False
            Cursor = Cursors.Default
        Catch ex As Exception
            ' On failure, EtichettaCaricata stays False, so the print button does nothing.
            cn.Close()
            Cursor = Cursors.Default
            MessageBox.Show("Error: " & ex.Message, "easyfit labelling system", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    Private Sub btnStampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStampa.Click
        Try
            If EtichettaCaricata = False Then Exit Sub
            ' The checks run in order: a loaded label, the check in ChkEtichetteSelezionate, a
            ' reloaded page setup for the chosen printer, and then at least one preview with a
            ' FixedSingle border.
            If ChkEtichetteSelezionate() = False Then
                MessageBox.Show(LeggiLingua("6009"), "easyfit labelling system", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            CaricaConfigurazione(cboInstalledPrinters.SelectedItem.ToString)
            Dim ChkZero As Integer
            For i = 0 To UBound(AnteprimaEtichetta)
                If AnteprimaEtichetta(i).BorderStyle = BorderStyle.FixedSingle Then
                    ChkZero += 1
                End If
            Next
            If ChkZero = 0 Then
                MessageBox.Show(LeggiLingua("6007"), "easyfit labelling system", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            pdLABELS.PrinterSettings.PrinterName = cboInstalledPrinters.Text
            ' Saves the chosen printer's index so Load can select it again next time.
            UltimaStampante(cboInstalledPrinters.SelectedIndex)

            If MessageBox.Show(LeggiLingua("6005"), "easyfit labeling system", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' Lets the form repaint after the confirmation box closes and before the print job
                ' starts.
                Application.DoEvents()
                pdLABELS.Print()
            Else
                Exit Sub
            End If
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "easyfit labelling system", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    Private Sub cboInstalledPrinters_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboInstalledPrinters.SelectedIndexChanged
        Try
            CaricaConfigurazione(cboInstalledPrinters.SelectedItem.ToString)
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "easyfit labelling system", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' The Integer index is passed as text. The False argument overwrites fl.prn, so the file only
    ''' ever holds the latest choice.
    ''' </summary>
    Sub UltimaStampante(ByVal IndexStampante As String)
        Try
            Dim sw As New System.IO.StreamWriter(Application.StartupPath & "\fl.prn", False)
            sw.WriteLine(IndexStampante)
            sw.Close()
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "easyfit labelling system", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' All selected labels are drawn on a single page, because HasMorePages is never set.
    ''' </summary>
    Private Sub pdLABELS_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pdLABELS.PrintPage
        Try

            Dim Xmm1 As Single
            Dim Ymm1 As Single
            Dim offsetX As Single
            Dim offsetY As Single
            Dim sf As StringFormat
            Dim Xmm2, Ymm2 As Single
            sf = New StringFormat

            mdiPrincipale.ToolStripProgressBar1.Value = 0
            ' Maximum equals the last index, so the value i in the loop reaches it on the final
            ' preview.
            mdiPrincipale.ToolStripProgressBar1.Maximum = UBound(AnteprimaEtichetta)
            mdiPrincipale.ToolStripProgressBar1.Visible = True
            mdiPrincipale.StatusStrip.Refresh()


            '* Set the printing area to Millimeters.
            e.Graphics.PageUnit = GraphicsUnit.Millimeter
            sf.Alignment = StringAlignment.Center
            sf.LineAlignment = StringAlignment.Center
            ' Valve sizes not listed keep both offsets at 0. The X offset is subtracted and the Y
            ' offset is added.
            Select Case DimValvola
                Case "20"
                    offsetX = 25
                    offsetY = 0
                Case "25"
                    offsetX = 25
                    offsetY = 0
                Case "32"
                    offsetX = 25
                    offsetY = 5
                Case "40"
                    offsetX = 25
                    offsetY = 5
                Case "50"
                    offsetX = 20
                    offsetY = 10
                Case "63"
                    offsetX = 20
                    offsetY = 10
            End Select

            For i = 0 To UBound(AnteprimaEtichetta)
                mdiPrincipale.ToolStripProgressBar1.Value = i

                If AnteprimaEtichetta(i).BorderStyle = BorderStyle.FixedSingle Then
                    ' The Tag holds two numbers separated by a semicolon. They multiply the
                    ' spacings dX and dY.
                    Dim sSplit() As String = Split(AnteprimaEtichetta(i).Tag.ToString, ";")
                    Xmm2 = CType(sSplit(0), Single)
                    Ymm2 = CType(sSplit(1), Single)

                    ' For example, with Tag "2;1", valve size "32", StartX 10 and dX 30, the
                    ' result is 10 + 60 − 25 = 45 mm. With StartY 10 and dY 50, the result is 10 +
                    ' 50 + 5 = 65 mm.
                    Xmm1 = StartX + dX * Xmm2 - offsetX
                    Ymm1 = StartY + dY * Ymm2 + offsetY

                    e.Graphics.RenderingOrigin = New Point(0, 0)
                    ' The image file is found by the preview's array index i, so the files in
                    ' MyTmp must follow the same order as AnteprimaEtichetta.
                    PictureBox1.ImageLocation = System.Windows.Forms.Application.StartupPath & "/MyTmp/" & i & ".png"
                    ' The image is drawn centred on the computed point. With Xmm1 45 and DimImgMM
                    ' 40 the left edge lands at 25 mm. Its size is that of 300 dpi, 300 pixels to
                    ' 25.4 mm, given here because the PNG read back does not keep its resolution.
                    Dim letterX As Single = Xmm1 - DimImgMM / 2
                    Dim letterY As Single = Ymm1 - DimImgMM / 2
                    e.Graphics.DrawImage(PictureBox1.Image, letterX, letterY, PictureBox1.Image.Width * 25.4F / 300, PictureBox1.Image.Height * 25.4F / 300)
                End If
            Next
            mdiPrincipale.ToolStripProgressBar1.Visible = False
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "easyfit labelling system", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChiudi.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Every press clears all current selections, so each drag builds a new selection rather than
    ''' adding to the old one.
    ''' </summary>
    Private Sub Panel1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseDown
        Me.Cursor = Cursors.Cross
        If AnteprimaEtichetta IsNot Nothing Then
            For i As Integer = 0 To UBound(AnteprimaEtichetta)
                AnteprimaEtichetta(i).BorderStyle = BorderStyle.None
            Next
        End If
        If e.Button = Windows.Forms.MouseButtons.Left Then
            isDrag = True
        End If
        Dim p As Control = CType(sender, Control)
        ' Stored in screen coordinates to match the end point taken in MouseMove.
        startPoint = p.PointToScreen(New Point(e.X, e.Y))
    End Sub


    Private Sub Panel1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If isDrag = True Then
            endpoint = CType(sender, Control).PointToScreen(New Point(e.X, e.Y))
            ' The rectangle is redrawn on every move while the left button is held.
            DisegnaSelezione(theRectangle, startPoint, endpoint, Me.BackColor)
        End If
    End Sub

    Private Sub Panel1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If isDrag = True Then
            isDrag = False
            ' SelezionaRettangolo marks the previews inside the dragged area. Emptying the
            ' rectangle afterwards means the next drag starts from nothing.
            SelezionaRettangolo(theRectangle, Me.BackColor)
            theRectangle = Rectangle.Empty
        End If
        Me.Cursor = Cursors.Default
    End Sub


    Private Sub btnSfoglia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSfoglia.Click
        Try
            With OpenFileDialog1
                .InitialDirectory = System.Windows.Forms.Application.StartupPath & "\MyLabel"
                .Title = LeggiLingua("7005")
                .Filter = "Label file (*.els)|*.els"
                .FileName = ""
            End With
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The full path from the dialog goes straight to CaricaEtichetta, so Sfoglia must
                ' be set first.
                Sfoglia = True
                EtichettaCaricata = False
                CaricaEtichetta(OpenFileDialog1.FileName)
            End If
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "Easyfit labelling system", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    Private Sub btnCarica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCarica.Click
        Try
            ' The same path as a double-click on the list, so an empty selection does nothing.
            If ListBox1.Text = "" Then
                Exit Sub
            End If
            EtichettaCaricata = False
            CaricaEtichetta(ListBox1.Text)
        Catch ex As Exception
            Cursor = Cursors.Default
            MessageBox.Show("Error: " & ex.Message, "easyfit labelling system", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
