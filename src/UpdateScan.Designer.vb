<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UpdateScan
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblSearching = New System.Windows.Forms.Label()
        Me.ProgressBarSearching = New System.Windows.Forms.ProgressBar()
        Me.SuspendLayout()
        '
        'lblSearching
        '
        Me.lblSearching.AutoSize = True
        Me.lblSearching.Location = New System.Drawing.Point(12, 15)
        Me.lblSearching.Name = "lblSearching"
        Me.lblSearching.Text = "Searching for updates. Please wait ..."
        '
        'ProgressBarSearching
        '
        Me.ProgressBarSearching.Location = New System.Drawing.Point(15, 40)
        Me.ProgressBarSearching.Name = "ProgressBarSearching"
        Me.ProgressBarSearching.Size = New System.Drawing.Size(300, 20)
        Me.ProgressBarSearching.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        '
        'UpdateScan
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(330, 75)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblSearching)
        Me.Controls.Add(Me.ProgressBarSearching)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "UpdateScan"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Windows Update"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblSearching As System.Windows.Forms.Label
    Friend WithEvents ProgressBarSearching As System.Windows.Forms.ProgressBar
End Class
