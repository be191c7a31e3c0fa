''' <summary>
''' Terminal: Form1 handles the keys typed in Terminal and writes the phone's answers into it.
''' </summary>
Public Class Form4
    Inherits System.Windows.Forms.Form

    Friend WithEvents Terminal As System.Windows.Forms.TextBox
    ' Closes the window (Escape too): without a window manager nothing else can.
    Friend WithEvents Button1 As System.Windows.Forms.Button

    Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.Terminal = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        Me.Terminal.AcceptsReturn = True
        Me.Terminal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Terminal.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.Terminal.Multiline = True
        Me.Terminal.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Terminal.TabIndex = 0
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Button1.Size = New System.Drawing.Size(420, 24)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Close"
        Me.CancelButton = Me.Button1
        Me.ClientSize = New System.Drawing.Size(420, 300)
        Me.Controls.Add(Me.Terminal)
        Me.Controls.Add(Me.Button1)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Terminal"
        Me.ResumeLayout(False)
    End Sub
End Class
