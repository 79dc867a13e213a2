Public Class UICrawlerAgentAboutBox
    Inherits System.Windows.Forms.Form

    Friend WithEvents LabelProduct As New Label With {.Location = New Point(12, 12), .AutoSize = True}
    Friend WithEvents OKButton As New Button With {.Text = "OK", .Location = New Point(190, 60)}

    Public Sub New()
        Text = "About " & My.Application.Info.ProductName
        ClientSize = New Size(280, 96)
        FormBorderStyle = FormBorderStyle.FixedDialog
        LabelProduct.Text = My.Application.Info.ProductName & "  Version " & My.Application.Info.Version.ToString
        Controls.AddRange(New Control() {LabelProduct, OKButton})
        AcceptButton = OKButton
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

End Class
