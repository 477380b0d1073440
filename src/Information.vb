''' <summary>
''' About window: on load, Label1 gets the product name and, on the next line, Version followed by
''' the assembly version.
''' </summary>
Public Class Information

    Private Sub Information_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.Text = My.Application.Info.ProductName & vbNewLine & "Version " & My.Application.Info.Version.ToString
    End Sub
End Class
