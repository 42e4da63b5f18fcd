' Main MDI window that hosts the label forms. On load it gives the MDI client area double
' buffering, creates the working folders under the startup path, loads or seeds the language
' setting, translates menu and toolbar captions through LeggiLingua, and shows the label-file
' count in the status bar. Each menu item or toolbar button attaches a form as an MDI child, shows
' it, and calls DisattivoMenu with a code for that form. The shutdown paths call PulisciCartella,
' and the Filtri item passes a clipboard image to the shell through the MyTmp folder.
Imports System.IO
Imports System.Drawing.Imaging

Public Class mdiPrincipale

    Private Sub mdiPrincipale_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'Chiusura
        PulisciCartella()

    End Sub

    ''' <summary>
    ''' F1 opens the PDF for the current Language through the shell, so Language "English" opens
    ''' StartupPath\MyLanguage\Help-English.pdf; a missing file or viewer ends in the error box.
    ''' </summary>
    Private Sub mdiPrincipale_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            Try
                Process.Start(Application.StartupPath & "\MyLanguage\Help-" & Language & ".pdf")
            Catch ex As Exception
                MessageBox.Show("Error: " & ex.Message, "easyfit labelling system", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' All steps share one Try, so the first exception skips every step after it, including the
    ''' captions and the label count.
    ''' </summary>
    Private Sub mdiPrincipale_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Dim NLabel As Integer
        Try

            'Setta sfondo etichette
            For Each ctrl As Control In Me.Controls
                ' Only the first MdiClient found is changed; Exit For stops the loop there.
                If TypeOf ctrl Is MdiClient Then
                    Dim mdi As MdiClient = DirectCast(ctrl, MdiClient)
                    mdi.BackColor = Color.DarkGray
                    mdi.BackgroundImageLayout = ImageLayout.Stretch
                    'Add double buffering
                    Dim doubleBuffering As ControlStyles = ControlStyles.OptimizedDoubleBuffer
                    ' SetStyle is a protected Control method, so reflection with NonPublic and
                    ' Instance is the only way to call it on the MdiClient from outside.
                    Dim BindFlags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
                    Dim SetStyle As Reflection.MethodInfo = mdi.GetType().GetMethod("SetStyle", BindFlags)
                    SetStyle.Invoke(mdi, New Object() {doubleBuffering, True})
                    Exit For
                End If
            Next

            'Crea cartella MyLabel se non esiste
            If Not (System.IO.Directory.Exists(Application.StartupPath & "\MyLabel")) Then
                ' MyLabel must exist before the label count at the end of Load, because GetFiles
                ' throws on a missing directory.
                System.IO.Directory.CreateDirectory(Application.StartupPath & "\MyLabel")
            End If

            'Crea cartella MyPageSetup se non esiste
            If Not (System.IO.Directory.Exists(Application.StartupPath & "\MyPageSetup")) Then
                System.IO.Directory.CreateDirectory(Application.StartupPath & "\MyPageSetup")
            End If

            'Crea cartella MyTmp se non esiste
            If Not (System.IO.Directory.Exists(Application.StartupPath & "\MyTmp")) Then
                ' MyTmp is the folder the Filtri item writes its PNG into.
                System.IO.Directory.CreateDirectory(Application.StartupPath & "\MyTmp")
            End If

            'Legge lingua
            If File.Exists(Application.StartupPath & "\els.cfg") Then
                'Carica da file
                ImpostaLingua()
            Else
                'Scrive opzione default
                ScriviLingua("English", "White")
                ' After the defaults are written, ImpostaLingua runs exactly as in the
                ' existing-file branch.
                ImpostaLingua()
            End If

            'Setta titoli menu
            FileToolStripMenuItem.Text = LeggiLingua("1000")
            ' Menu items and toolbar buttons that open the same form share a key, such as 1001 for
            ' both New entries and 1006 for both printer-layout entries.
            NewLabelToolStripMenuItem.Text = LeggiLingua("1001")
            LoadLabelToolStripMenuItem.Text = LeggiLingua("1002")
            EditLabelToolStripMenuItem.Text = LeggiLingua("1003")
            ExitToolStripMenuItem1.Text = LeggiLingua("1004")
            ToolsToolStripMenuItem.Text = LeggiLingua("1005")
            LayoutToolStripMenuItem.Text = LeggiLingua("1006")
            OptionsToolStripMenuItem.Text = LeggiLingua("1007")
            ExitToolStripMenuItem.Text = LeggiLingua("1008")
            CfgStripButton.Text = LeggiLingua("1006")
            NewToolStripButton.Text = LeggiLingua("1001")
            OpenToolStripButton.Text = LeggiLingua("1002")
            ContattaciToolStripMenuItem.Text = LeggiLingua("1009")
            ImportToolStripMenuItem.Text = LeggiLingua("1012")
            EditStripButton.Text = LeggiLingua("1003")
            FiltriToolStripMenuItem.Text = LeggiLingua("1014")
            HelpToolStripMenuItem.Text = LeggiLingua("1015")

            'Cerca tips
            If File.Exists("els.tps") = False Then
                ' The check looks for els.tps by a relative path, so it depends on the current
                ' working directory, not on StartupPath.
                frmTips.ShowDialog()
            End If

            'Conteggia etichette
            NLabel = Directory.GetFiles(Application.StartupPath & "\MyLabel" & "\").Length()
            ' For example, with 12 files the status text is the key 1013 string, a space, then 12.
            ToolStripStatusLabel1.Text = LeggiLingua("1013") & " " & NLabel.ToString

        Catch ex As Exception
            ' Error: Cannot create directory.
            MessageBox.Show("Error: " & ex.Message, "easyfit labelling system", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub NewToolStripButton_Click(sender As Object, e As System.EventArgs) Handles NewToolStripButton.Click
        ' These forms are VB default instances, so each click reuses the same form; once it is
        ' disposed, the next reference creates a new one.
        frmNuovaEtichetta.MdiParent() = Me
        frmNuovaEtichetta.Show()
        ' Each form passes its own code to DisattivoMenu: 1 new, 2 load, 3 edit, 4 printer layout,
        ' 5 program options; Import and About pass none.
        DisattivoMenu(1)
    End Sub

    Private Sub OpenToolStripButton_Click(sender As Object, e As System.EventArgs) Handles OpenToolStripButton.Click
        frmCaricaEtichetta.MdiParent() = Me
        frmCaricaEtichetta.Show()
        DisattivoMenu(2)
    End Sub

    Private Sub EditStripButton_Click(sender As Object, e As System.EventArgs) Handles EditStripButton.Click
        frmModificaEtichetta.MdiParent() = Me
        frmModificaEtichetta.Show()
        DisattivoMenu(3)
    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        'Pulire directory prima di terminare
        PulisciCartella()
        ' Close raises FormClosing, which calls PulisciCartella again after the call above.
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub ExitToolStripMenuItem1_Click(sender As Object, e As System.EventArgs) Handles ExitToolStripMenuItem1.Click
        'Pulire directory prima di terminare
        PulisciCartella()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub NewLabelToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles NewLabelToolStripMenuItem.Click
        frmNuovaEtichetta.MdiParent() = Me
        frmNuovaEtichetta.Show()
        DisattivoMenu(1)
    End Sub

    Private Sub LoadLabelToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles LoadLabelToolStripMenuItem.Click
        frmCaricaEtichetta.MdiParent() = Me
        frmCaricaEtichetta.Show()
        DisattivoMenu(2)
    End Sub

    Private Sub OptionsToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles OptionsToolStripMenuItem.Click
        frmCfgProgramma.MdiParent() = Me
        frmCfgProgramma.Show()
        DisattivoMenu(5)
    End Sub

    Private Sub ToolStripStatusLinkEVRIFEN_Click(sender As Object, e As System.EventArgs) Handles ToolStripStatusLinkEVRIFEN.Click

        ' The string has no scheme, so the shell decides how to open it.
        Process.Start("www.labelvendor.example")

    End Sub

    Private Sub InfoToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles InfoToolStripMenuItem.Click
        AboutBox.MdiParent() = Me
        AboutBox.Show()
    End Sub

    Private Sub ContattaciToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles ContattaciToolStripMenuItem.Click
        'Apro mail
        Process.Start("mailto:info@labelvendor.example?subject=easyfit labelling system [Info]")


    End Sub

    Private Sub CfgStripButton_Click(sender As Object, e As System.EventArgs) Handles CfgStripButton.Click
        frmCfgStampante.MdiParent() = Me
        frmCfgStampante.Show()
        DisattivoMenu(4)
    End Sub

    Private Sub LayoutToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles LayoutToolStripMenuItem.Click
        frmCfgStampante.MdiParent() = Me
        frmCfgStampante.Show()
        DisattivoMenu(4)
    End Sub


    ''' <summary>
    ''' This is the only form opened without a DisattivoMenu call.
    ''' </summary>
    Private Sub ImportToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles ImportToolStripMenuItem.Click
        frmImporta.MdiParent() = Me
        frmImporta.Show()
    End Sub

    Private Sub EditLabelToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles EditLabelToolStripMenuItem.Click
        frmModificaEtichetta.MdiParent() = Me
        frmModificaEtichetta.Show()
        DisattivoMenu(3)
    End Sub


    ''' <summary>
    ''' Puts an image in MyTmp and asks the shell to open it with whatever program handles PNG
    ''' files.
    ''' </summary>
    Private Sub FiltriToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles FiltriToolStripMenuItem.Click
        Dim FileTmp As String
        Try

            'Carica eventulamente foto copiata
            FileTmp = Application.StartupPath & "/MyTmp" & "/" & "Pippo" & "." & "png"
            ' The clipboard image is both shown in picTmp and saved as PNG at FileTmp, overwriting
            ' any earlier copy.
            If Clipboard.ContainsImage Then
                Dim img As Image
                img = Clipboard.GetImage()
                Me.picTmp.Image = img
                img.Save(FileTmp, Imaging.ImageFormat.Png)
            Else
                ' Se non ho foto copiata creo immagine vuota
                CreaImgBase(366, "Pippo")
            End If

            'Apre immagine come fosse paint
            With New Process
                ' UseShellExecute lets a document path, not only an executable, be passed as
                ' FileName.
                .StartInfo.UseShellExecute = True
                .StartInfo.Arguments = FileTmp
                .StartInfo.FileName = FileTmp
                .Start()
            End With

        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "easyfit labelling system", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub HelpToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles HelpToolStripMenuItem.Click
        'Carica ed apre in help.pdf
        Try
            ' The same path and error handling as the F1 key, so the menu entry and the key open
            ' the same file.
            Process.Start(Application.StartupPath & "\MyLanguage\Help-" & Language & ".pdf")
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "easyfit labelling system", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
End Class
