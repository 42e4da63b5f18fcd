''' <summary>
''' Checks a fresh start: with the three working folders and els.cfg removed while the main window
''' is closed, reopening it must recreate them, write English and White to els.cfg, and caption the
''' menus and status bar from English.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub StartCreatesFoldersWritesCfgAndCaptionsFromLanguage()
        Esegui(Sub()
                   ' An empty els.tps makes the restart open no tips window, as the tips test
                   ' shows.
                   File.WriteAllText("els.tps", "")
                   Riavvia(Sub()
                               For Each d In {"MyLabel", "MyPageSetup", "MyTmp"}
                                   If Directory.Exists(Cartella(d)) Then Directory.Delete(Cartella(d), True)
                               Next
                               File.Delete("els.cfg")
                           End Sub)
                   Assert.True(Directory.Exists(Cartella("MyLabel")) AndAlso Directory.Exists(Cartella("MyPageSetup")) AndAlso Directory.Exists(Cartella("MyTmp")))
                   Assert.Equal({"English", "White"}, File.ReadAllLines("els.cfg"))
                   Dim m = Forms.mdiPrincipale
                   Assert.Equal("&Labels", m.FileToolStripMenuItem.Text)
                   Assert.Equal("&Label creation", m.NewToolStripButton.Text)
                   Assert.Equal("&Help", m.HelpToolStripMenuItem.Text)
                   Assert.Equal("Labels: 0", m.ToolStripStatusLabel1.Text)
               End Sub)
    End Sub
End Class
