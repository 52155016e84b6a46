<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class downloadFile
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ProgressBar_Open = New System.Windows.Forms.ProgressBar()
        Me.SuspendLayout()
        '
        'ProgressBar_Open
        '
        Me.ProgressBar_Open.Location = New System.Drawing.Point(12, 12)
        Me.ProgressBar_Open.Name = "ProgressBar_Open"
        Me.ProgressBar_Open.Size = New System.Drawing.Size(360, 23)
        Me.ProgressBar_Open.TabIndex = 0
        '
        'downloadFile
        '
        Me.ClientSize = New System.Drawing.Size(384, 47)
        Me.Controls.Add(Me.ProgressBar_Open)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "downloadFile"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Opening configuration..."
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ProgressBar_Open As System.Windows.Forms.ProgressBar
End Class
