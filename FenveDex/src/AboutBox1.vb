''' <summary>
''' Help > About: the program's title, version, copyright and description from the assembly.
''' </summary>
Public Class AboutBox1

    Private Sub AboutBox1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With My.Application.Info
            Me.Text = "About " & .Title
            LabelProductName.Text = .Title
            LabelVersion.Text = "Version " & .Version.ToString
            LabelCopyright.Text = .Copyright
            TextBoxDescription.Text = .Description
        End With
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.Close()
    End Sub

End Class
