''' <summary>
''' Tip shown at start while els.tps is missing. Closing it with the box checked writes els.tps,
''' so the next start skips it; Options deletes els.tps to bring it back.
''' </summary>
Public Class frmTips

    Private Sub frmTips_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = LeggiLingua("3100")
        lblTip.Text = LeggiLingua("3101")
        chkNonMostrare.Text = LeggiLingua("3102")
        btnChiudi.Text = LeggiLingua("3103")
    End Sub

    Private Sub btnChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChiudi.Click
        Me.Close()
    End Sub

    Private Sub frmTips_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If chkNonMostrare.Checked = True Then
            CreaTips()
        End If
    End Sub
End Class
