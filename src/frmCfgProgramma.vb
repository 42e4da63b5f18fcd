' Lets the user pick an interface language from the .lng files in the MyLanguage folder under the
' startup path, and a background colour shown as a filled ellipse in PictureBox2. Load fills the
' list and the preview from the current Language and ColoreSfondo values. Clicking the preview
' opens ColorDialog1 and sets ColoreScelto, which cmdOk_Click reads to choose the colour string it
' passes to ScriviLingua. OK then calls ImpostaLingua, can delete els.tps, and re-captions
' mdiPrincipale's menus and buttons through LeggiLingua. Every close path goes through
' FormClosing, which calls AttivoMenu.
Imports System.IO
'------------------------------------------------------------------------------
'   Nome      : frmCfgProgramma - Configurazione programma
'------------------------------------------------------------------------------

Public Class frmCfgProgramma
   ''' <summary>
   ''' True only after ColorDialog1 returned OK on the latest preview click. A cancelled dialog
   ''' resets it, so OK falls back to the stored ColoreSfondo.
   ''' </summary>
   Private ColoreScelto As Boolean = False

    Private Sub frmCfgProgramma_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close, whether it comes from cmdOk, cmdExit or the window frame.
        AttivoMenu()
    End Sub

    Private Sub frmCfgProgramma_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            ' Captions come from LeggiLingua by numeric key, so they follow whatever language is
            ' active when the form loads.
            GroupBox2.Text = LeggiLingua("5000")
            GroupBox1.Text = LeggiLingua("5001")

            cmdOk.Text = LeggiLingua("5002")
            cmdExit.Text = LeggiLingua("5003")
            CheckBox1.Text = LeggiLingua("5004")

            Dim Dir As New DirectoryInfo(Application.StartupPath + "\MyLanguage")
            Dim Dirs() As FileInfo = Dir.GetFiles("*.lng")
            Dim Dirinfo As IO.FileInfo
            Dim Indice As Integer = 0

            ListBox1.Items.Clear()
            For Each Dirinfo In Dirs
                ' Mid with length Len-4 strips the four-character .lng extension. For example,
                ' English.lng has 11 characters, so the first 7 are kept, giving English.
                ListBox1.Items.Add(Mid(Dirinfo.Name, 1, Len(Dirinfo.Name) - 4))
                If Mid(Dirinfo.Name, 1, Len(Dirinfo.Name) - 4) = Language Then
                    ' Indice matches the item's position because items are added in file order.
                    ' Selecting an item raises SelectedIndexChanged, which enables cmdOk. If no
                    ' file matches Language, nothing is selected.
                    ListBox1.SetSelected(Indice, True)
                End If
                Indice = Indice + 1
            Next

            Dim objBitmapPicture As New Bitmap(PictureBox2.Width, PictureBox2.Height)
            Dim objGraphicPicture As Graphics = Graphics.FromImage(objBitmapPicture)
            ' FromHtml throws on an unparsable ColoreSfondo, and the Catch reports it. Any failure
            ' earlier in this Try also skips the preview.
            Dim objBrush As New SolidBrush(System.Drawing.ColorTranslator.FromHtml(ColoreSfondo))
            objGraphicPicture.FillEllipse(objBrush, 0, 0, PictureBox2.Width, PictureBox2.Height)
            objGraphicPicture.Dispose()
            objBrush.Dispose()
            PictureBox2.Image = objBitmapPicture
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "easyfit labelling system", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Try
            If Not ColoreScelto Then
                ScriviLingua(ListBox1.Text, ColoreSfondo)
            Else
                ' ToHtml gives a name for known colours and #RRGGBB otherwise. For example, RGB
                ' 255,128,0 becomes #FF8000.
                ScriviLingua(ListBox1.Text, System.Drawing.ColorTranslator.ToHtml(ColorDialog1.Color))
            End If

            ' Called after the new choice is stored and before the captions below are read.
            ImpostaLingua()

            If CheckBox1.Checked Then
                ' File.Delete does not fail if els.tps is absent.
                File.Delete(Application.StartupPath + "\els.tps")
            End If

            ' Some keys are reused: 1001, 1002, 1003 and 1006 each caption both a menu item and
            ' the matching toolbar button.
            mdiPrincipale.FileToolStripMenuItem.Text = LeggiLingua("1000")
            mdiPrincipale.NewLabelToolStripMenuItem.Text = LeggiLingua("1001")
            mdiPrincipale.LoadLabelToolStripMenuItem.Text = LeggiLingua("1002")
            mdiPrincipale.EditLabelToolStripMenuItem.Text = LeggiLingua("1003")
            mdiPrincipale.ExitToolStripMenuItem1.Text = LeggiLingua("1004")
            mdiPrincipale.ToolsToolStripMenuItem.Text = LeggiLingua("1005")
            mdiPrincipale.LayoutToolStripMenuItem.Text = LeggiLingua("1006")
            mdiPrincipale.OptionsToolStripMenuItem.Text = LeggiLingua("1007")
            mdiPrincipale.ExitToolStripMenuItem.Text = LeggiLingua("1008")

            mdiPrincipale.CfgStripButton.Text = LeggiLingua("1006")
            mdiPrincipale.NewToolStripButton.Text = LeggiLingua("1001")
            mdiPrincipale.OpenToolStripButton.Text = LeggiLingua("1002")

            mdiPrincipale.ContattaciToolStripMenuItem.Text = LeggiLingua("1009")

            mdiPrincipale.ImportToolStripMenuItem.Text = LeggiLingua("1012")

            mdiPrincipale.EditStripButton.Text = LeggiLingua("1003")

            Me.Close()

        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "easyfit labelling system", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        cmdOk.Enabled = True
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim objBitmapPicture As New Bitmap(PictureBox2.Width, PictureBox2.Height)
            Dim objGraphicPicture As Graphics = Graphics.FromImage(objBitmapPicture)
            Dim objBrush As New SolidBrush(ColorDialog1.Color)
            ' The ellipse spans the whole picture box, so its shape follows the control's width
            ' and height.
            objGraphicPicture.FillEllipse(objBrush, 0, 0, PictureBox2.Width, PictureBox2.Height)
            objGraphicPicture.Dispose()
            objBrush.Dispose()
            If Not PictureBox2.Image Is Nothing Then PictureBox2.Image.Dispose()
            PictureBox2.Image = objBitmapPicture
            ColoreScelto = True
        Else
            ColoreScelto = False
            ' The preview shows ColoreSfondo again, the colour that OK will save.
            If Not PictureBox2.Image Is Nothing Then
                ' Repaints the current image in place instead of replacing it. Invalidate is
                ' needed because drawing into PictureBox2.Image does not by itself redraw the
                ' control.
                Dim objGraphicSfondo As Graphics = Graphics.FromImage(PictureBox2.Image)
                Dim objBrushSfondo As New SolidBrush(System.Drawing.ColorTranslator.FromHtml(ColoreSfondo))
                objGraphicSfondo.FillEllipse(objBrushSfondo, 0, 0, PictureBox2.Width, PictureBox2.Height)
                objGraphicSfondo.Dispose()
                objBrushSfondo.Dispose()
                PictureBox2.Invalidate()
            End If
        End If
    End Sub
End Class
