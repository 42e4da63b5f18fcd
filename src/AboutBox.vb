''' <summary>
''' About window, shown inside the main window. Title, version, copyright, company and
''' description come from the assembly's attributes through My.Application.Info.
''' </summary>
Public Class AboutBox

    Private Sub AboutBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = LeggiLingua("3200") & " " & My.Application.Info.Title
        LabelProductName.Text = My.Application.Info.ProductName
        LabelVersion.Text = LeggiLingua("3202") & " " & My.Application.Info.Version.ToString
        LabelCopyright.Text = My.Application.Info.Copyright
        LabelCompanyName.Text = My.Application.Info.CompanyName
        TextBoxDescription.Text = My.Application.Info.Description
        OKButton.Text = LeggiLingua("3201")
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub
End Class
