''' <summary>
''' Help > About: product, version and copyright from the assembly (My.Application.Info).
''' </summary>
Public Class AboutBox

    ''' <summary>
    ''' The window title uses the assembly title and falls back to the product name when the title
    ''' is empty.
    ''' </summary>
    Private Sub AboutBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With My.Application.Info
            Text = "About " & If(.Title <> "", .Title, .ProductName)
            LabelProductName.Text = .ProductName
            ' Version.ToString gives every part of the assembly version, such as 1.2.0.0.
            LabelVersion.Text = "Version " & .Version.ToString
            LabelCopyright.Text = .Copyright
            LabelCompanyName.Text = .CompanyName
            TextBoxDescription.Text = .Description
        End With
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Close()
    End Sub
End Class
