''' <summary>
''' Checks the tips window shown at start and the about box. Three restarts each queue a reply that
''' records whether a tip was shown. Ticking the box must create els.tps and stop later tips. The
''' about box must open inside the main window and close from OK.
''' </summary>
Public Class TipsAboutTests

    ''' <summary>
    ''' The reply handles only a frmTips and returns False for any other window, which leaves it
    ''' queued. On a frmTips it records whether the tip text is non-empty, sets the box and closes
    ''' the window.
    ''' </summary>
    Private Function ChiudiSuggerimenti(nonMostrare As Boolean, mostrati As List(Of Boolean)) As Func(Of Form, Boolean)
        Return Function(f)
                   If Not TypeOf f Is els.frmTips Then Return False
                   Dim t = CType(f, els.frmTips)
                   mostrati.Add(t.lblTip.Text.Length > 0)
                   t.chkNonMostrare.Checked = nonMostrare
                   t.btnChiudi.PerformClick()
                   Return True
               End Function
    End Function

    <Fact>
    Public Sub TipsShowUntilAskedNotTo()
        Esegui(Sub()
                   Dim mostrati As New List(Of Boolean)
                   File.Delete("els.tps")
                   Rispondi(ChiudiSuggerimenti(False, mostrati))
                   Riavvia()
                   Assert.Equal({True}, mostrati)
                   Assert.False(File.Exists("els.tps"))

                   Rispondi(ChiudiSuggerimenti(True, mostrati))
                   Riavvia()
                   Assert.Equal(2, mostrati.Count)
                   Assert.True(File.Exists("els.tps"))

                   ' This reply stays unused because els.tps now exists, so no tips window opens
                   ' and the count stays at 2.
                   Rispondi(ChiudiSuggerimenti(True, mostrati))
                   Riavvia()
                   Assert.Equal(2, mostrati.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub AboutOpensInsideTheMainWindow()
        Esegui(Sub()
                   ApriPrincipale()
                   Forms.mdiPrincipale.InfoToolStripMenuItem.PerformClick()
                   Dim a = Forms.AboutBox
                   Assert.Same(Forms.mdiPrincipale, a.MdiParent)
                   Dim info = Reflection.Assembly.GetEntryAssembly().GetName()
                   Assert.Equal("Version " & info.Version.ToString, a.LabelVersion.Text)
                   a.OKButton.PerformClick()
                   Assert.True(a.IsDisposed)
               End Sub)
    End Sub
End Class
