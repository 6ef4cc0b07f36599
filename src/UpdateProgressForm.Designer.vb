<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UpdateProgressForm
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ProgressBarDownload = New System.Windows.Forms.ProgressBar()
        Me.LblProgressPercentage = New System.Windows.Forms.Label()
        Me.LblSpeed = New System.Windows.Forms.Label()
        Me.LblStatus = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'ProgressBarDownload
        '
        Me.ProgressBarDownload.Location = New System.Drawing.Point(12, 12)
        Me.ProgressBarDownload.Name = "ProgressBarDownload"
        Me.ProgressBarDownload.Size = New System.Drawing.Size(360, 23)
        Me.ProgressBarDownload.TabIndex = 0
        '
        'LblProgressPercentage
        '
        Me.LblProgressPercentage.Location = New System.Drawing.Point(12, 42)
        Me.LblProgressPercentage.Name = "LblProgressPercentage"
        Me.LblProgressPercentage.Size = New System.Drawing.Size(360, 20)
        Me.LblProgressPercentage.TabIndex = 1
        Me.LblProgressPercentage.Text = "0%"
        '
        'LblSpeed
        '
        Me.LblSpeed.Location = New System.Drawing.Point(12, 64)
        Me.LblSpeed.Name = "LblSpeed"
        Me.LblSpeed.Size = New System.Drawing.Size(360, 20)
        Me.LblSpeed.TabIndex = 2
        '
        'LblStatus
        '
        Me.LblStatus.Location = New System.Drawing.Point(12, 86)
        Me.LblStatus.Name = "LblStatus"
        Me.LblStatus.Size = New System.Drawing.Size(360, 20)
        Me.LblStatus.TabIndex = 3
        '
        'UpdateProgressForm
        '
        Me.ClientSize = New System.Drawing.Size(384, 116)
        Me.Controls.Add(Me.ProgressBarDownload)
        Me.Controls.Add(Me.LblProgressPercentage)
        Me.Controls.Add(Me.LblSpeed)
        Me.Controls.Add(Me.LblStatus)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "UpdateProgressForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ProgressBarDownload As ProgressBar
    Friend WithEvents LblProgressPercentage As Label
    Friend WithEvents LblSpeed As Label
    Friend WithEvents LblStatus As Label
End Class
