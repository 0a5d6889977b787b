''' <summary>
''' The About dialog: the program's name and version, read from the assembly.
''' </summary>
Public Class Info

    Private Sub Info_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim assembly As New ApplicationServices.AssemblyInfo(GetType(Info).Assembly)
        lblProduct.Text = assembly.ProductName
        lblVersion.Text = "Version " & assembly.Version.ToString
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub
End Class
