<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Score
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.ResultatBox = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'ResultatBox
        '
        Me.ResultatBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ResultatBox.Multiline = True
        Me.ResultatBox.Name = "ResultatBox"
        Me.ResultatBox.ReadOnly = True
        Me.ResultatBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ResultatBox.TabIndex = 0
        '
        'Score
        '
        Me.ClientSize = New System.Drawing.Size(500, 400)
        Me.Controls.Add(Me.ResultatBox)
        Me.Name = "Score"
        Me.Text = "Score"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ResultatBox As TextBox
End Class
