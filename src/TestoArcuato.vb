''' <summary>
''' A dialog that previews a piece of text laid out around a circle on a blank round label and, on
''' OK, writes that text onto the caller's selected label preview. MyFrm must be called before the
''' form loads, because Load and every redraw read QualeForm to choose between the new-label form
''' ("N") and the edit-label form. Each redraw follows the same order: ImpostaAnteprima restores a
''' blank image, AnteprimaTestoArco draws the letters on it, and CropAnteprima clips the result to a
''' circle. The three NumericUpDown controls set the number of divisions of the circle, the start
''' angle and the inset from the edge. OK copies them into the shared RaggioTesto,
''' AngoloDivisioneTesto and AngoloInizioTesto before rendering into BMP.
''' </summary>
Public Class TestoArcuato

    Dim QualeForm As String

    Public Sub MyFrm(ByVal frm As String)
        QualeForm = frm
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK

        ' The three shared values are stored before the loop so ScriviTestoArco uses what the
        ' preview showed. With 12 divisions the step is 360 / 12 = 30 degrees per letter.
        RaggioTesto = CSng(NumericUpDown3.Value)
        AngoloDivisioneTesto = CDbl(360 / NumericUpDown1.Value)
        AngoloInizioTesto = CDbl(NumericUpDown2.Value)

        For i = 0 To UBound(AnteprimaEtichetta)
            ' A FixedSingle border marks a selected preview. If several are marked, each is
            ' rendered, and the last one's image ends up in picReale.
            If AnteprimaEtichetta(i).BorderStyle = BorderStyle.FixedSingle Then
                ScriviTestoArco(BMP(i), txtAnteprima.Text, 0, 0, 0, i, AngoloDivisioneTesto, AngoloInizioTesto, RaggioTesto, True)

                If QualeForm = "N" Then
                    frmNuovaEtichetta.picReale.Image = AnteprimaEtichetta(i).Image
                Else
                    frmModificaEtichetta.picReale.Image = AnteprimaEtichetta(i).Image
                End If
            End If
        Next

        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub TestoArcuato_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        txtAnteprima.Focus()
    End Sub

    Private Sub TestoArcuato_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = LeggiLingua("8000")
        GroupBox5.Text = LeggiLingua("8001")
        GroupBox1.Text = LeggiLingua("8002")
        GroupBox2.Text = LeggiLingua("8003")
        GroupBox4.Text = LeggiLingua("8004")
        GroupBox3.Text = LeggiLingua("8005")
        OK_Button.Text = LeggiLingua("8006")
        Cancel_Button.Text = LeggiLingua("8007")

        ' Capping the inset at half the picture size keeps PicSize / 2 - Raggio from going below
        ' zero in AnteprimaTestoArco.
        NumericUpDown3.Maximum = CDec(PicSize / 2)

        If QualeForm = "N" Then
            txtAnteprima.Text = frmNuovaEtichetta.txtEtichetta.Text
        Else
            txtAnteprima.Text = frmModificaEtichetta.txtEtichetta.Text
        End If

        txtAnteprima.Focus()

        ' The blank image is cropped here so a circle is shown even when the text is empty and
        ' AnteprimaTesto draws nothing.
        ImpostaAnteprima()
        CropAnteprima()
        AnteprimaTesto()
    End Sub

    ''' <summary>
    ''' Copies the preview image into a new bitmap of the same size through an elliptical clip, so
    ''' only the inscribed circle or ellipse keeps its pixels and the corners become transparent.
    ''' The old image is disposed only after the new one is in place.
    ''' </summary>
    Private Sub CropAnteprima()
        Dim bm As New Bitmap(PicAnteprima.Image.Width, PicAnteprima.Image.Height)
        Dim g As Graphics = Graphics.FromImage(bm)
        Dim path As New System.Drawing.Drawing2D.GraphicsPath()
        path.AddEllipse(0, 0, PicAnteprima.Image.Width, PicAnteprima.Image.Height)
        g.SetClip(path)
        g.DrawImage(PicAnteprima.Image, 0, 0, PicAnteprima.Image.Width, PicAnteprima.Image.Height)
        Dim Vecchia As Image = PicAnteprima.Image
        PicAnteprima.Image = bm
        Vecchia.Dispose()

        g.Dispose()
        path.Dispose()
        PicAnteprima.Invalidate()
    End Sub

    ''' <summary>
    ''' Draws each character of Txt on a copy of Pic's image and puts the result in PicAnteprima.
    ''' SegAngle is the step between letters and totAngle is the start angle in degrees, where 0 is
    ''' the top and angles grow clockwise. Raggio is an inset from the picture's edge, not the
    ''' radius of the text. The font comes from the shared FontName, FontSize, FontStyle and
    ''' FontColor, measured in millimetres. Any exception is shown in a message box and leaves the
    ''' preview unchanged.
    ''' </summary>
    Public Sub AnteprimaTestoArco(ByVal Txt As TextBox, ByVal Pic As PictureBox, ByVal fd As FontDialog, ByVal SegAngle As Double, ByVal totAngle As Double, ByVal Raggio As Single)
        Try
            If txtAnteprima.Text.Length > 0 Then
                Dim phrase As String
                phrase = Txt.Text
                Dim BaseX As Single
                Dim BaseY As Single
                Dim radiants As Double
                Dim MyFont As Font
                Dim G As Graphics
                Dim OffsetAngle As Double
                Dim fmat As StringFormat
                Dim InitOffset As Single
                Dim tmpX As Single
                Dim tmpY As Single
                Dim i As Integer
                Dim myBrush As SolidBrush
                MyFont = New Font(FontName, FontSize, FontStyle, GraphicsUnit.Millimeter)
                fmat = New StringFormat()
                fmat.Alignment = StringAlignment.Center
                OffsetAngle = totAngle


                ' The radius of the text circle. For PicSize 200 and Raggio 20 it is 80, and the
                ' centre falls at 80 + 20 = 100 on both axes, the middle of the picture.
                InitOffset = Math.Abs(CSng(PicSize / 2 - Raggio))


                ' The global BmSingolo holds the drawing surface and becomes the new preview image
                ' at the end.
                BmSingolo = New System.Drawing.Bitmap(Pic.Image)

                G = Graphics.FromImage(BmSingolo)

                For i = 0 To Len(phrase)
                    phrase = Mid(Txt.Text, i + 1, 1)

                    ' The angle grows before drawing, so the first letter sits one step past the
                    ' start angle. With start 0 and five letters, the step is 72 and the letters
                    ' sit at 72, 144, 216, 288 and 360 degrees.
                    totAngle = totAngle + SegAngle

                    radiants = Math.PI * totAngle / 180.0

                    ' The sine and cosine use screen coordinates, where y grows downward, so the
                    ' letters move clockwise. With the numbers above, 90 degrees gives x = 80 + 80
                    ' + 20 = 180 and y = 80 - 0 + 20 = 100, the right edge of the text circle.
                    tmpX = CSng(InitOffset + InitOffset * Math.Sin(radiants)) + Raggio
                    tmpY = CSng(InitOffset - InitOffset * Math.Cos(radiants)) + Raggio

                    BaseX = tmpX
                    BaseY = tmpY

                    ' Each letter is moved to its point and turned by its angle, so it stands
                    ' upright at the top and is tilted to follow the circle elsewhere. Its
                    ' centre-aligned top edge rests on the circle.
                    G.TranslateTransform(BaseX, BaseY)
                    G.RotateTransform(0)
                    G.RotateTransform(CSng(totAngle))

                    myBrush = New SolidBrush(FontColor)

                    G.DrawString(phrase, MyFont, myBrush, 0, 0, fmat)
                    myBrush.Dispose()

                    ' Without the reset, the next letter's translation and rotation would add to
                    ' this one's.
                    G.ResetTransform()
                Next
                G.Dispose()
                MyFont.Dispose()
                fmat.Dispose()
                PicAnteprima.Image = BmSingolo
                ' The drawing is clipped again because it was made on the unclipped copy.
                CropAnteprima()
            End If
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "belretro labelling system", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Redraws the preview for new text, always spreading the letters over the whole circle. Empty
    ''' text leaves the current image in place.
    ''' </summary>
    Private Sub AnteprimaTesto()
        If txtAnteprima.Text.Length > 0 Then
            ' The blank image must be restored first, because AnteprimaTestoArco draws on top of
            ' the current image and old letters would otherwise remain.
            ImpostaAnteprima()
            Dim numeroCaratteri As Decimal = Len(txtAnteprima.Text)

            ' Typing resets the divisions to the text length, so the letters spread over the full
            ' circle. Value must stay within the 1 to 256 range.
            NumericUpDown1.Value = numeroCaratteri

            ' Setting NumericUpDown1.Value does not raise its Click handler, so the redraw happens
            ' only here.
            If numeroCaratteri > 0 Then
                If QualeForm = "N" Then
                    AnteprimaTestoArco(txtAnteprima, PicAnteprima, frmNuovaEtichetta.FontDialog1, CDbl(360 / numeroCaratteri), CDbl(NumericUpDown2.Value), CSng(NumericUpDown3.Value))
                Else
                    AnteprimaTestoArco(txtAnteprima, PicAnteprima, frmModificaEtichetta.FontDialog1, CDbl(360 / numeroCaratteri), CDbl(NumericUpDown2.Value), CSng(NumericUpDown3.Value))
                End If
            End If
        End If
    End Sub

    Private Sub txtAnteprima_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAnteprima.TextChanged
        AnteprimaTesto()
    End Sub

    Private Sub PicAnteprima_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PicAnteprima.Paint
        DisegnaGriglia(PicAnteprima, e)
    End Sub

    ''' <summary>
    ''' Click on any of the three controls redraws with the divisions from NumericUpDown1. Unlike
    ''' typing, this keeps a division count that may differ from the text length, so the letters can
    ''' cover only part of the circle.
    ''' </summary>
    Private Sub NumericUpDown1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDown1.Click
        ImpostaAnteprima()
        If QualeForm = "N" Then
            AnteprimaTestoArco(txtAnteprima, PicAnteprima, frmNuovaEtichetta.FontDialog1, CDbl(360 / NumericUpDown1.Value), CDbl(NumericUpDown2.Value), CSng(NumericUpDown3.Value))
        Else
            AnteprimaTestoArco(txtAnteprima, PicAnteprima, frmModificaEtichetta.FontDialog1, CDbl(360 / NumericUpDown1.Value), CDbl(NumericUpDown2.Value), CSng(NumericUpDown3.Value))
        End If
    End Sub

    Private Sub NumericUpDown2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDown2.Click
        ImpostaAnteprima()
        If QualeForm = "N" Then
            AnteprimaTestoArco(txtAnteprima, PicAnteprima, frmNuovaEtichetta.FontDialog1, CDbl(360 / NumericUpDown1.Value), CDbl(NumericUpDown2.Value), CSng(NumericUpDown3.Value))
        Else
            AnteprimaTestoArco(txtAnteprima, PicAnteprima, frmModificaEtichetta.FontDialog1, CDbl(360 / NumericUpDown1.Value), CDbl(NumericUpDown2.Value), CSng(NumericUpDown3.Value))
        End If
    End Sub

    Private Sub NumericUpDown3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDown3.Click
        ImpostaAnteprima()
        If QualeForm = "N" Then
            AnteprimaTestoArco(txtAnteprima, PicAnteprima, frmNuovaEtichetta.FontDialog1, CDbl(360 / NumericUpDown1.Value), CDbl(NumericUpDown2.Value), CSng(NumericUpDown3.Value))
        Else
            AnteprimaTestoArco(txtAnteprima, PicAnteprima, frmModificaEtichetta.FontDialog1, CDbl(360 / NumericUpDown1.Value), CDbl(NumericUpDown2.Value), CSng(NumericUpDown3.Value))
        End If
    End Sub

    ''' <summary>
    ''' Only Enter redraws, because Keys.Enter matches a carriage-return character. Other keys just
    ''' edit the value without a preview.
    ''' </summary>
    Private Sub NumericUpDown1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown1.KeyPress
        Dim AsciiChr As Short
        AsciiChr = Asc(e.KeyChar)
        Select Case AsciiChr
            Case Keys.Enter
                ImpostaAnteprima()
                If QualeForm = "N" Then
                    AnteprimaTestoArco(txtAnteprima, PicAnteprima, frmNuovaEtichetta.FontDialog1, CDbl((360 / NumericUpDown1.Value)), CDbl(NumericUpDown2.Value), CSng(NumericUpDown3.Value))
                Else
                    AnteprimaTestoArco(txtAnteprima, PicAnteprima, frmModificaEtichetta.FontDialog1, CDbl((360 / NumericUpDown1.Value)), CDbl(NumericUpDown2.Value), CSng(NumericUpDown3.Value))
                End If
        End Select
    End Sub

    Private Sub NumericUpDown2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown2.KeyPress
        Dim AsciiChr As Short
        AsciiChr = Asc(e.KeyChar)
        Select Case AsciiChr
            Case Keys.Enter
                ImpostaAnteprima()
                If QualeForm = "N" Then
                    AnteprimaTestoArco(txtAnteprima, PicAnteprima, frmNuovaEtichetta.FontDialog1, CDbl((360 / NumericUpDown1.Value)), CDbl(NumericUpDown2.Value), CSng(NumericUpDown3.Value))
                Else
                    AnteprimaTestoArco(txtAnteprima, PicAnteprima, frmModificaEtichetta.FontDialog1, CDbl((360 / NumericUpDown1.Value)), CDbl(NumericUpDown2.Value), CSng(NumericUpDown3.Value))
                End If
        End Select
    End Sub

    Private Sub NumericUpDown3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown3.KeyPress
        Dim AsciiChr As Short
        AsciiChr = Asc(e.KeyChar)
        Select Case AsciiChr
            Case Keys.Enter
                ImpostaAnteprima()
                If QualeForm = "N" Then
                    AnteprimaTestoArco(txtAnteprima, PicAnteprima, frmNuovaEtichetta.FontDialog1, CDbl((360 / NumericUpDown1.Value)), CDbl(NumericUpDown2.Value), CSng(NumericUpDown3.Value))
                Else
                    AnteprimaTestoArco(txtAnteprima, PicAnteprima, frmModificaEtichetta.FontDialog1, CDbl((360 / NumericUpDown1.Value)), CDbl(NumericUpDown2.Value), CSng(NumericUpDown3.Value))
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Chooses the blank label image and the position of the preview box from the diameter text
    ''' shown on the calling form: "20", "25", "32", "40", "50" or "63". Smaller labels sit further
    ''' from the top-left corner. Any other text leaves the image and position as they were.
    ''' </summary>
    Private Sub ImpostaAnteprima()
        If QualeForm = "N" Then
            If frmNuovaEtichetta.lblDCorrispondente.Text = "20" Then
                PicAnteprima.Image = My.Resources.Empty20
                PicAnteprima.Location = New System.Drawing.Point(116, 102)
            ElseIf frmNuovaEtichetta.lblDCorrispondente.Text = "25" Then
                PicAnteprima.Image = My.Resources.Empty25
                PicAnteprima.Location = New System.Drawing.Point(101, 85)
            ElseIf frmNuovaEtichetta.lblDCorrispondente.Text = "32" Then
                PicAnteprima.Image = My.Resources.Empty32
                PicAnteprima.Location = New System.Drawing.Point(81, 75)
            ElseIf frmNuovaEtichetta.lblDCorrispondente.Text = "40" Then
                PicAnteprima.Image = My.Resources.Empty40
                PicAnteprima.Location = New System.Drawing.Point(59, 65)
            ElseIf frmNuovaEtichetta.lblDCorrispondente.Text = "50" Then
                PicAnteprima.Image = My.Resources.Empty50
                PicAnteprima.Location = New System.Drawing.Point(31, 43)
            ElseIf frmNuovaEtichetta.lblDCorrispondente.Text = "63" Then
                PicAnteprima.Image = My.Resources.Empty63
                PicAnteprima.Location = New System.Drawing.Point(6, 19)
            End If
        Else
            'Modifica Etichetta
            If frmModificaEtichetta.Label2.Text = "20" Then
                PicAnteprima.Image = My.Resources.Empty20
                PicAnteprima.Location = New System.Drawing.Point(116, 102)
            ElseIf frmModificaEtichetta.Label2.Text = "25" Then
                PicAnteprima.Image = My.Resources.Empty25
                PicAnteprima.Location = New System.Drawing.Point(101, 85)
            ElseIf frmModificaEtichetta.Label2.Text = "32" Then
                PicAnteprima.Image = My.Resources.Empty32
                PicAnteprima.Location = New System.Drawing.Point(81, 75)
            ElseIf frmModificaEtichetta.Label2.Text = "40" Then
                PicAnteprima.Image = My.Resources.Empty40
                PicAnteprima.Location = New System.Drawing.Point(59, 65)
            ElseIf frmModificaEtichetta.Label2.Text = "50" Then
                PicAnteprima.Image = My.Resources.Empty50
                PicAnteprima.Location = New System.Drawing.Point(31, 43)
            ElseIf frmModificaEtichetta.Label2.Text = "63" Then
                PicAnteprima.Image = My.Resources.Empty63
                PicAnteprima.Location = New System.Drawing.Point(6, 19)
            End If
        End If
    End Sub
End Class
