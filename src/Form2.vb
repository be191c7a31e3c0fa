''' <summary>
''' Asks for the SIM's PIN, or for its PUK and a new PIN. Form1 handles Button1 and sends the codes.
''' </summary>
Public Class Form2
    Inherits System.Windows.Forms.Form

    Friend WithEvents PIN As System.Windows.Forms.TextBox
    Friend WithEvents PUK As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    ' Closes the window: once the code is accepted, the connection goes on.
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents info As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ' PINPUK starts Timer1 from its own thread, where a Windows Forms timer would never tick; this
    ' timer runs anywhere and hands its ticks to the form's thread.
    Friend WithEvents Timer1 As System.Timers.Timer
    ' Ticks of Timer1 while the phone's answer is awaited; at 200 the wait ends.
    Public i As Integer

    Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.PIN = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.PUK = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.info = New System.Windows.Forms.Label
        Me.Timer1 = New System.Timers.Timer
        Me.SuspendLayout()
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Size = New System.Drawing.Size(60, 16)
        Me.Label1.Text = "PIN"
        Me.PIN.Location = New System.Drawing.Point(80, 12)
        Me.PIN.MaxLength = 8
        Me.PIN.PasswordChar = "*"c
        Me.PIN.Size = New System.Drawing.Size(100, 21)
        Me.PIN.TabIndex = 0
        Me.Label2.Location = New System.Drawing.Point(12, 44)
        Me.Label2.Size = New System.Drawing.Size(60, 16)
        Me.Label2.Text = "PUK"
        Me.PUK.Enabled = False
        Me.PUK.Location = New System.Drawing.Point(80, 41)
        Me.PUK.MaxLength = 8
        Me.PUK.PasswordChar = "*"c
        Me.PUK.Size = New System.Drawing.Size(100, 21)
        Me.PUK.TabIndex = 1
        Me.Button1.Location = New System.Drawing.Point(190, 12)
        Me.Button1.Size = New System.Drawing.Size(60, 50)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "OK"
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Location = New System.Drawing.Point(190, 72)
        Me.Button2.Size = New System.Drawing.Size(60, 24)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "Close"
        Me.info.Location = New System.Drawing.Point(12, 72)
        Me.info.Size = New System.Drawing.Size(170, 32)
        Me.Timer1.Interval = 100
        Me.Timer1.SynchronizingObject = Me
        Me.AcceptButton = Me.Button1
        Me.CancelButton = Me.Button2
        Me.ClientSize = New System.Drawing.Size(262, 110)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PIN)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.PUK)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.info)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PIN / PUK"
        Me.ResumeLayout(False)
    End Sub

    ' Button1 stays disabled while the phone is answering; at the end of the wait it is enabled again.
    Private Sub Timer1_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles Timer1.Elapsed
        i = i + 1
        If i >= 200 Then
            Timer1.Enabled = False
            i = 0
            Button1.Enabled = True
        End If
    End Sub
End Class
