' Lets the user pick an installed printer and print a test sheet of alignment marks, then corrects
' the stored X/Y start offsets from the positions the user measures on paper. Choosing a printer
' sets the starting offsets from its hard margins. Each test print applies the measured correction
' to those offsets and prints again. OK writes the chosen printer and final offsets to a .fpl
' page-setup file.
Imports System.IO

Public Class frmCfgStampante

#Region "Variables"
    Private xDefinitiva As Single                                 ' X Definitiva per il print
    Private yDefinitiva As Single                                 ' Y Definitiva per il print
    ''' <summary>
    ''' Printer hard margins in whole millimetres, filled when a printer is chosen in the combo box.
    ''' </summary>
    Dim MargineX, MargineY As Single
#End Region

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        Try
            With SaveFileDialog1
                .InitialDirectory = Application.StartupPath & "\MyPageSetup"
                .Title = LeggiLingua("6007")
                .Filter = LeggiLingua("6006") & " (*.fpl)|*.fpl"
                ' Backslashes in the printer name (as in network printer names) become
                ' underscores, because a backslash cannot appear in a file name.
                .FileName = "PageSetup(" & cboInstalledPrinters.SelectedItem.ToString.Replace("\", "_") & ")"
            End With

            'mostra dialog save
            If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' codice stream writer
                Dim sw As New StreamWriter(SaveFileDialog1.FileName, False)

                sw.WriteLine("Do not change this file !!!")                                   ' salva il commento
                sw.WriteLine(cboInstalledPrinters.SelectedItem.ToString)                      ' Salva il Nome della stampante
                ' The third value is always written as 0. The values are separated by semicolons,
                ' so a decimal comma in X or Y does not clash with the separator.
                sw.WriteLine(xDefinitiva & ";" & yDefinitiva & ";" & 0)                       ' Salva margini X,Y,Z

                sw.Close()
                Me.Dispose()
                Me.Close()
                AttivoMenu()
            End If

        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "belretro labelling system", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub pdLABELS_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pdLABELS.PrintPage
        Try

            Dim pen As System.Drawing.Pen
            Dim x1, y1 As Single
            Dim x2, y2 As Single
            Dim x3, y3 As Single
            Dim x4, y4 As Single

            ' With millimetre units the offsets and the 121 x 261 mm frame below can be used
            ' directly as drawing coordinates.
            e.Graphics.PageUnit = GraphicsUnit.Millimeter

            ' The four points are the corners of a 121 x 261 mm rectangle whose top-left corner is
            ' at the current offsets.
            x1 = xDefinitiva
            y1 = yDefinitiva
            x2 = xDefinitiva + 121
            y2 = yDefinitiva
            x3 = xDefinitiva
            y3 = yDefinitiva + 261
            x4 = xDefinitiva + 121
            y4 = yDefinitiva + 261

            pen = New System.Drawing.Pen(Color.Red, 0.1) '0,1 è l'ampiezza

            e.Graphics.RenderingOrigin = New Point(0, 0)
            ' Each corner gets a 6 mm cross, 3 mm either side of the point.
            e.Graphics.DrawLine(pen, x1 - 3, y1, x1 + 3, y1)
            e.Graphics.DrawLine(pen, x1, y1 - 3, x1, y1 + 3)

            e.Graphics.RenderingOrigin = New Point(0, 0)
            e.Graphics.DrawLine(pen, x2 - 3, y2, x2 + 3, y2)
            e.Graphics.DrawLine(pen, x2, y2 - 3, x2, y2 + 3)

            e.Graphics.RenderingOrigin = New Point(0, 0)
            e.Graphics.DrawLine(pen, x3 - 3, y3, x3 + 3, y3)
            e.Graphics.DrawLine(pen, x3, y3 - 3, x3, y3 + 3)

            e.Graphics.RenderingOrigin = New Point(0, 0)
            e.Graphics.DrawLine(pen, x4 - 3, y4, x4 + 3, y4)
            e.Graphics.DrawLine(pen, x4, y4 - 3, x4, y4 + 3)

            e.Graphics.RenderingOrigin = New Point(0, 0)
            ' The 5 mm circle is centred on the corner by shifting its bounding box 2.5 mm up and
            ' left.
            e.Graphics.DrawEllipse(pen, x1 - 2.5F, y1 - 2.5F, 5, 5)
            e.Graphics.RenderingOrigin = New Point(0, 0)
            e.Graphics.DrawEllipse(pen, x2 - 2.5F, y2 - 2.5F, 5, 5)
            e.Graphics.RenderingOrigin = New Point(0, 0)
            e.Graphics.DrawEllipse(pen, x3 - 2.5F, y3 - 2.5F, 5, 5)
            e.Graphics.RenderingOrigin = New Point(0, 0)
            e.Graphics.DrawEllipse(pen, x4 - 2.5F, y4 - 2.5F, 5, 5)
            pen.Dispose()

        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "belretro labelling system", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmCfgStampante_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        AttivoMenu()
    End Sub

    Private Sub frmCfgStampante_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            Me.Label3.Text = LeggiLingua("4000")
            Me.GroupBox4.Text = LeggiLingua("4001")
            Me.cmdPrintTest.Text = LeggiLingua("4002")
            Me.OK_Button.Text = LeggiLingua("4003")
            Me.Cancel_Button.Text = LeggiLingua("4004")
            Me.GroupBox3.Text = LeggiLingua("4005")
            Me.Label5.Text = LeggiLingua("4006")
            ' Zero means no measurement, so the first test print uses the offsets from the hard
            ' margins unchanged.
            txtMisuraX.Text = 0
            txtMisuraY.Text = 0
            ' OK stays disabled until a test print has been started with a printer selected.
            Me.OK_Button.Enabled = False

            Dim pk As String
            Me.cboInstalledPrinters.Items.Clear()

            For Each pk In System.Drawing.Printing.PrinterSettings.InstalledPrinters
                Me.cboInstalledPrinters.Items.Add(pk)
            Next
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "belretro labeling system", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub cmdPrintTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintTest.Click

        Try
            If cboInstalledPrinters.Text = "" Then
                Exit Sub
            End If
            ' OK is enabled even if the user then answers No, because it is set before the
            ' question is asked.
            Me.OK_Button.Enabled = True
            If MessageBox.Show(LeggiLingua("6005"), "belretro labeling system", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                GroupBox3.Enabled = True
                cmdPrintTest.Text = LeggiLingua("4007")
                'Abilita la stampa
                pdLABELS.PrinterSettings.PrinterName = cboInstalledPrinters.SelectedItem.ToString
                ' AndAlso skips the numeric comparison on an empty box. The correction moves the
                ' offset by the measured error from the 50 mm target. For example, offset 44 and
                ' measured 53 give 44 - (53 - 50) = 41. Corrections add up over repeated prints
                ' unless the boxes are reset to 0.
                If txtMisuraX.Text <> "" AndAlso txtMisuraX.Text <> 0 Then
                    xDefinitiva = xDefinitiva - (txtMisuraX.Text - 50)
                End If
                If txtMisuraY.Text <> "" AndAlso txtMisuraY.Text <> 0 Then
                    ' Same correction for Y against the 15 mm target.
                    yDefinitiva = yDefinitiva - (txtMisuraY.Text - 15)
                End If
                pdLABELS.Print()
            End If
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "belretro labeling system", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = DialogResult.Cancel
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub txtMisuraX_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMisuraX.KeyPress
        ' Controllo Solo numeri
        If Not IsNumeric(e.KeyChar) And Not Asc(e.KeyChar) = 8 And Not Asc(e.KeyChar) = 44 Then
            e.Handled = True  ' Se il dato non è numerico blocco l'accesso
        End If
    End Sub

    Private Sub txtMisuraY_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMisuraY.KeyPress
        ' Controllo Solo numeri
        If Not IsNumeric(e.KeyChar) And Not Asc(e.KeyChar) = 8 And Not Asc(e.KeyChar) = 44 Then
            e.Handled = True  ' Se il dato non è numerico blocco l'accesso
        End If
    End Sub

    Private Sub cboInstalledPrinters_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboInstalledPrinters.SelectedIndexChanged

        pdLABELS.PrinterSettings.PrinterName = cboInstalledPrinters.SelectedItem.ToString
        ' HardMarginX is in hundredths of an inch, and multiplying by 0.254 gives millimetres. For
        ' example, 25 gives 6.35, which rounds to 6.
        MargineX = Math.Round(pdLABELS.DefaultPageSettings.HardMarginX * 0.254)
        MargineY = Math.Round(pdLABELS.DefaultPageSettings.HardMarginY * 0.254)

        ' The page origin sits at the printer's hard margin, so subtracting it puts the first mark
        ' 50 mm from the paper edge. With a 6 mm margin the offset is 50 - 6 = 44.
        xDefinitiva = 50 - MargineX
        ' Same for Y with a 15 mm target from the top edge. Changing printer resets both offsets
        ' and discards earlier corrections.
        yDefinitiva = 15 - MargineY

    End Sub

End Class
