''' <summary>
''' Terminal: Form1 handles the keys typed in Terminal and writes the phone's answers into it.
''' </summary>
Public Class Form4
    Inherits System.Windows.Forms.Form

    Friend WithEvents Terminal As System.Windows.Forms.TextBox

    Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.Terminal = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        Me.Terminal.AcceptsReturn = True
        Me.Terminal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Terminal.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.Terminal.Multiline = True
        Me.Terminal.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Terminal.TabIndex = 0
        Me.ClientSize = New System.Drawing.Size(420, 300)
        Me.Controls.Add(Me.Terminal)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Terminal"
        Me.ResumeLayout(False)
    End Sub
End Class
