''' <summary>
''' Modal dialog that runs a Windows Update search. Its Tag holds {criteria As String,
''' includeSuperseded As Boolean}, and every ShowDialog searches again with the Tag of that call.
''' </summary>
Public Class UpdateScan

    Private Sub UpdateScan_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        If Me.Visible Then
            ' The search starts once the dialog has painted, so the user sees that it runs.
            Me.BeginInvoke(New MethodInvoker(AddressOf Scan))
        End If
    End Sub

    Private Sub Scan()
        Application.DoEvents()
        Dim args As List(Of Object) = CType(Me.Tag, List(Of Object))
        Try
            Updates.WindowsUpdate(args(0).ToString, CBool(args(1)))
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Me.Close()
    End Sub
End Class
