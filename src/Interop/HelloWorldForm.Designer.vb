Namespace Interop
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HelloWorldForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SampleTextBox = New System.Windows.Forms.TextBox()
        Me.SendButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'SampleTextBox
        '
        Me.SampleTextBox.Location = New System.Drawing.Point(12, 12)
        Me.SampleTextBox.Name = "SampleTextBox"
        Me.SampleTextBox.Size = New System.Drawing.Size(260, 20)
        Me.SampleTextBox.TabIndex = 0
        '
        'SendButton
        '
        Me.SendButton.Location = New System.Drawing.Point(197, 41)
        Me.SendButton.Name = "SendButton"
        Me.SendButton.Size = New System.Drawing.Size(75, 23)
        Me.SendButton.TabIndex = 1
        Me.SendButton.Text = "Send"
        '
        'HelloWorldForm
        '
        Me.ClientSize = New System.Drawing.Size(284, 76)
        Me.Controls.Add(Me.SendButton)
        Me.Controls.Add(Me.SampleTextBox)
        Me.Name = "HelloWorldForm"
        Me.Text = "Hello World"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SampleTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SendButton As System.Windows.Forms.Button
End Class
End Namespace
