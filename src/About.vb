''' <summary>
''' On load, titles the about box and fills its labels from the application's product name and
''' version.
''' </summary>
Public NotInheritable Class About

    Private Sub About_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "关于 " & My.Application.Info.ProductName
        LabelProductName.Text = My.Application.Info.ProductName
        LabelVersion.Text = "版本 " & My.Application.Info.Version.ToString
    End Sub

End Class
