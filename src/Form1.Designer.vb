Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports Microsoft.Win32
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Codice generato da Progettazione Windows Form "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.Button2 = New System.Windows.Forms.Button
        Me.Cancella = New System.Windows.Forms.Button
        Me.CancellaSMS = New System.Windows.Forms.Button
        Me.Caratteri = New System.Windows.Forms.TextBox
        Me.Centro = New System.Windows.Forms.TextBox
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Connetti = New System.Windows.Forms.MenuItem
        Me.COPS = New System.Windows.Forms.TextBox
        Me.CREG = New System.Windows.Forms.TextBox
        Me.CSButton = New System.Windows.Forms.Button
        Me.CSCA = New System.Windows.Forms.TextBox
        Me.Data = New System.Windows.Forms.TextBox
        Me.Datalog = New System.Windows.Forms.TextBox
        Me.Gest = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Importa = New System.Windows.Forms.Button
        Me.Reset = New System.Windows.Forms.Button
        Me.Posizione = New System.Windows.Forms.ComboBox
        Me.ProgressBar2 = New System.Windows.Forms.ProgressBar
        Me.Messaggio = New System.Windows.Forms.TextBox
        Me.Numero = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Salva_Mod = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Info = New System.Windows.Forms.TextBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.PS1 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.ListView2 = New System.Windows.Forms.ListView
        Me.Loggato = New System.Windows.Forms.TextBox
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.MenuItem12 = New System.Windows.Forms.MenuItem
        Me.MenuItem13 = New System.Windows.Forms.MenuItem
        Me.MenuItem14 = New System.Windows.Forms.MenuItem
        Me.MenuItem15 = New System.Windows.Forms.MenuItem
        Me.MenuItem16 = New System.Windows.Forms.MenuItem
        Me.MenuItem17 = New System.Windows.Forms.MenuItem
        Me.MenuItem18 = New System.Windows.Forms.MenuItem
        Me.MenuItem19 = New System.Windows.Forms.MenuItem
        Me.MenuItem20 = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.MenuItem21 = New System.Windows.Forms.MenuItem
        Me.MenuItem22 = New System.Windows.Forms.MenuItem
        Me.MenuItem23 = New System.Windows.Forms.MenuItem
        Me.MenuItem24 = New System.Windows.Forms.MenuItem
        Me.MenuItem25 = New System.Windows.Forms.MenuItem
        Me.MenuItem26 = New System.Windows.Forms.MenuItem
        Me.MenuItem27 = New System.Windows.Forms.MenuItem
        Me.MenuItem28 = New System.Windows.Forms.MenuItem
        Me.MenuItem29 = New System.Windows.Forms.MenuItem
        Me.MenuItem30 = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.MenuPrincipale = New System.Windows.Forms.MainMenu
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.Status1 = New System.Windows.Forms.StatusBarPanel
        Me.Status2 = New System.Windows.Forms.StatusBarPanel
        Me.Status3 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBar1 = New System.Windows.Forms.StatusBar
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.exp2 = New System.Windows.Forms.GroupBox
        Me.P15 = New System.Windows.Forms.TextBox
        Me.P16 = New System.Windows.Forms.TextBox
        Me.P17 = New System.Windows.Forms.TextBox
        Me.P18 = New System.Windows.Forms.TextBox
        Me.P19 = New System.Windows.Forms.TextBox
        Me.P20 = New System.Windows.Forms.TextBox
        Me.P21 = New System.Windows.Forms.TextBox
        Me.P22 = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.exp1 = New System.Windows.Forms.GroupBox
        Me.P7 = New System.Windows.Forms.TextBox
        Me.P8 = New System.Windows.Forms.TextBox
        Me.P9 = New System.Windows.Forms.TextBox
        Me.P10 = New System.Windows.Forms.TextBox
        Me.P11 = New System.Windows.Forms.TextBox
        Me.P12 = New System.Windows.Forms.TextBox
        Me.P13 = New System.Windows.Forms.TextBox
        Me.P14 = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.base = New System.Windows.Forms.GroupBox
        Me.P1 = New System.Windows.Forms.TextBox
        Me.P2 = New System.Windows.Forms.TextBox
        Me.P3 = New System.Windows.Forms.TextBox
        Me.P4 = New System.Windows.Forms.TextBox
        Me.P5 = New System.Windows.Forms.TextBox
        Me.P6 = New System.Windows.Forms.TextBox
        Me.X2 = New System.Windows.Forms.TextBox
        Me.X1 = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.RS232 = New AxMSCommLib.AxMSComm
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.Status1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Status2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Status3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.exp2.SuspendLayout()
        Me.exp1.SuspendLayout()
        Me.base.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.RS232, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button2.Location = New System.Drawing.Point(8, 47)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(96, 24)
        Me.Button2.TabIndex = 6
        Me.Button2.Text = "Save"
        '
        'Cancella
        '
        Me.Cancella.Enabled = False
        Me.Cancella.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Cancella.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Cancella.Location = New System.Drawing.Point(12, 24)
        Me.Cancella.Name = "Cancella"
        Me.Cancella.Size = New System.Drawing.Size(104, 32)
        Me.Cancella.TabIndex = 8
        Me.Cancella.Text = "Delete all items"
        '
        'CancellaSMS
        '
        Me.CancellaSMS.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CancellaSMS.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CancellaSMS.Location = New System.Drawing.Point(8, 79)
        Me.CancellaSMS.Name = "CancellaSMS"
        Me.CancellaSMS.Size = New System.Drawing.Size(96, 32)
        Me.CancellaSMS.TabIndex = 7
        Me.CancellaSMS.Text = "Delete all SMS"
        '
        'Caratteri
        '
        Me.Caratteri.BackColor = System.Drawing.SystemColors.HighlightText
        Me.Caratteri.Enabled = False
        Me.Caratteri.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.Caratteri.Location = New System.Drawing.Point(252, 131)
        Me.Caratteri.Name = "Caratteri"
        Me.Caratteri.ReadOnly = True
        Me.Caratteri.Size = New System.Drawing.Size(48, 21)
        Me.Caratteri.TabIndex = 71
        Me.Caratteri.TabStop = False
        Me.Caratteri.Text = ""
        '
        'Centro
        '
        Me.Centro.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Centro.Location = New System.Drawing.Point(16, 24)
        Me.Centro.Name = "Centro"
        Me.Centro.ReadOnly = True
        Me.Centro.Size = New System.Drawing.Size(112, 21)
        Me.Centro.TabIndex = 0
        Me.Centro.TabStop = False
        Me.Centro.Text = ""
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "n°"
        Me.ColumnHeader1.Width = 30
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "    Number"
        Me.ColumnHeader2.Width = 90
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "        Name"
        Me.ColumnHeader3.Width = 116
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "n°"
        Me.ColumnHeader4.Width = 30
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "         Number"
        Me.ColumnHeader5.Width = 130
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "             Text"
        Me.ColumnHeader6.Width = 150
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Memory"
        Me.ColumnHeader7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader7.Width = 118
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.ItemHeight = 13
        Me.ComboBox1.Items.AddRange(New Object() {"EL35.005", "with 1 input expansion", "with 2 inputs expansion"})
        Me.ComboBox1.Location = New System.Drawing.Point(10, 18)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(168, 21)
        Me.ComboBox1.TabIndex = 1
        '
        'Connetti
        '
        Me.Connetti.Index = 0
        Me.Connetti.Text = "Connect to device"
        '
        'COPS
        '
        Me.COPS.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.COPS.Location = New System.Drawing.Point(268, 43)
        Me.COPS.Name = "COPS"
        Me.COPS.Size = New System.Drawing.Size(160, 21)
        Me.COPS.TabIndex = 55
        Me.COPS.Text = ""
        Me.COPS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CREG
        '
        Me.CREG.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.CREG.Location = New System.Drawing.Point(268, 16)
        Me.CREG.Name = "CREG"
        Me.CREG.Size = New System.Drawing.Size(160, 21)
        Me.CREG.TabIndex = 53
        Me.CREG.Text = ""
        Me.CREG.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CSButton
        '
        Me.CSButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CSButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CSButton.Location = New System.Drawing.Point(136, 64)
        Me.CSButton.Name = "CSButton"
        Me.CSButton.Size = New System.Drawing.Size(88, 21)
        Me.CSButton.TabIndex = 10
        Me.CSButton.Text = "Accept"
        '
        'CSCA
        '
        Me.CSCA.Location = New System.Drawing.Point(16, 64)
        Me.CSCA.Name = "CSCA"
        Me.CSCA.Size = New System.Drawing.Size(112, 21)
        Me.CSCA.TabIndex = 9
        Me.CSCA.Text = ""
        '
        'Data
        '
        Me.Data.BackColor = System.Drawing.SystemColors.HighlightText
        Me.Data.Cursor = System.Windows.Forms.Cursors.Default
        Me.Data.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.Data.Location = New System.Drawing.Point(8, 144)
        Me.Data.Multiline = True
        Me.Data.Name = "Data"
        Me.Data.ReadOnly = True
        Me.Data.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Data.Size = New System.Drawing.Size(344, 160)
        Me.Data.TabIndex = 51
        Me.Data.TabStop = False
        Me.Data.Text = ""
        ' Data and Loggato are buffers that the worker threads write; without a window of their own
        ' they never scroll, which under Mono's X11 driver can freeze a thread that is not the form's.
        Me.Data.Visible = False
        '
        'Datalog
        '
        Me.Datalog.BackColor = System.Drawing.SystemColors.Window
        Me.Datalog.Cursor = System.Windows.Forms.Cursors.Default
        Me.Datalog.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.Datalog.Location = New System.Drawing.Point(12, 16)
        Me.Datalog.Multiline = True
        Me.Datalog.Name = "Datalog"
        Me.Datalog.ReadOnly = True
        Me.Datalog.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Datalog.Size = New System.Drawing.Size(248, 76)
        Me.Datalog.TabIndex = 52
        Me.Datalog.Text = ""
        '
        'Gest
        '
        Me.Gest.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Gest.Location = New System.Drawing.Point(136, 24)
        Me.Gest.Name = "Gest"
        Me.Gest.ReadOnly = True
        Me.Gest.Size = New System.Drawing.Size(88, 21)
        Me.Gest.TabIndex = 3
        Me.Gest.TabStop = False
        Me.Gest.Text = ""
        Me.Gest.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox6)
        Me.GroupBox1.Controls.Add(Me.Reset)
        Me.GroupBox1.Controls.Add(Me.Posizione)
        Me.GroupBox1.Controls.Add(Me.ProgressBar2)
        Me.GroupBox1.Controls.Add(Me.Caratteri)
        Me.GroupBox1.Controls.Add(Me.Messaggio)
        Me.GroupBox1.Controls.Add(Me.Numero)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(8, 112)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(432, 168)
        Me.GroupBox1.TabIndex = 57
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Insert signalling SMS"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Button2)
        Me.GroupBox6.Controls.Add(Me.Importa)
        Me.GroupBox6.Controls.Add(Me.CancellaSMS)
        Me.GroupBox6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox6.Location = New System.Drawing.Point(308, 42)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(112, 118)
        Me.GroupBox6.TabIndex = 4
        Me.GroupBox6.TabStop = False
        '
        'Importa
        '
        Me.Importa.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Importa.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Importa.Location = New System.Drawing.Point(8, 15)
        Me.Importa.Name = "Importa"
        Me.Importa.Size = New System.Drawing.Size(96, 24)
        Me.Importa.TabIndex = 5
        Me.Importa.Text = "Import"
        '
        'Reset
        '
        Me.Reset.Enabled = False
        Me.Reset.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Reset.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.Reset.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Reset.Location = New System.Drawing.Point(358, 20)
        Me.Reset.Name = "Reset"
        Me.Reset.Size = New System.Drawing.Size(60, 21)
        Me.Reset.TabIndex = 3
        Me.Reset.Text = "Cancel"
        '
        'Posizione
        '
        Me.Posizione.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.Posizione.DropDownWidth = 140
        Me.Posizione.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.Posizione.ItemHeight = 13
        Me.Posizione.Items.AddRange(New Object() {"Next SMS", "Modify SMS n°1", "Modify SMS n°2", "Modify SMS n°3", "Modify SMS n°4", "Modify SMS n°5", "Modify SMS n°6", "Modify SMS n°7", "Modify SMS n°8", "Modify SMS n°9", "Modify SMS n°10", "Modify SMS n°11", "Modify SMS n°12", "Modify SMS n°13", "Modify SMS n°14", "Modify SMS n°15", "Modify SMS n°16", "Modify SMS n°17", "Modify SMS n°18", "Modify SMS n°19", "Modify SMS n°20", "Modify SMS n°21", "Modify SMS n°22", "Modify SMS n°23", "Modify SMS n°24", "Modify SMS n°25", "Modify SMS n°26", "Modify SMS n°27", "Modify SMS n°28", "Modify SMS n°29", "Modify SMS n°30", "Modify SMS n°31", "Modify SMS n°32", "Modify SMS n°33", "Modify SMS n°34", "Modify SMS n°35", "Modify SMS n°36", "Modify SMS n°37", "Modify SMS n°38", "Modify SMS n°39", "Modify SMS n°40", "Modify SMS n°41", "Modify SMS n°42", "Modify SMS n°43", "Modify SMS n°44", "Modify SMS n°45", "Modify SMS n°46", "Modify SMS n°47", "Modify SMS n°48", "Modify SMS n°49", "Modify SMS n°50"})
        Me.Posizione.Location = New System.Drawing.Point(219, 20)
        Me.Posizione.Name = "Posizione"
        Me.Posizione.Size = New System.Drawing.Size(128, 21)
        Me.Posizione.TabIndex = 0
        Me.Posizione.TabStop = False
        '
        'ProgressBar2
        '
        Me.ProgressBar2.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.ProgressBar2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ProgressBar2.Location = New System.Drawing.Point(12, 131)
        Me.ProgressBar2.Name = "ProgressBar2"
        Me.ProgressBar2.Size = New System.Drawing.Size(232, 23)
        Me.ProgressBar2.TabIndex = 72
        '
        'Messaggio
        '
        Me.Messaggio.Location = New System.Drawing.Point(12, 49)
        Me.Messaggio.MaxLength = 160
        Me.Messaggio.Multiline = True
        Me.Messaggio.Name = "Messaggio"
        Me.Messaggio.Size = New System.Drawing.Size(288, 74)
        Me.Messaggio.TabIndex = 2
        Me.Messaggio.Text = ""
        '
        'Numero
        '
        Me.Numero.Location = New System.Drawing.Point(12, 20)
        Me.Numero.MaxLength = 20
        Me.Numero.Name = "Numero"
        Me.Numero.Size = New System.Drawing.Size(196, 21)
        Me.Numero.TabIndex = 1
        Me.Numero.Text = ""
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Salva_Mod)
        Me.GroupBox2.Controls.Add(Me.Cancella)
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox2.Location = New System.Drawing.Point(8, 104)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(240, 72)
        Me.GroupBox2.TabIndex = 66
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Action Phonebook"
        '
        'Salva_Mod
        '
        Me.Salva_Mod.Enabled = False
        Me.Salva_Mod.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Salva_Mod.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Salva_Mod.Location = New System.Drawing.Point(124, 24)
        Me.Salva_Mod.Name = "Salva_Mod"
        Me.Salva_Mod.Size = New System.Drawing.Size(104, 32)
        Me.Salva_Mod.TabIndex = 7
        Me.Salva_Mod.Text = "Save / Modify"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Gest)
        Me.GroupBox3.Controls.Add(Me.CSCA)
        Me.GroupBox3.Controls.Add(Me.CSButton)
        Me.GroupBox3.Controls.Add(Me.Centro)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox3.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 184)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(240, 96)
        Me.GroupBox3.TabIndex = 68
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Number of SMS Service Centre"
        '
        'Label3
        '
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(16, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Set New"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.COPS)
        Me.GroupBox4.Controls.Add(Me.Info)
        Me.GroupBox4.Controls.Add(Me.Datalog)
        Me.GroupBox4.Controls.Add(Me.CREG)
        Me.GroupBox4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox4.Location = New System.Drawing.Point(8, 320)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(440, 104)
        Me.GroupBox4.TabIndex = 55
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Log File"
        '
        'Info
        '
        Me.Info.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Info.Location = New System.Drawing.Point(268, 70)
        Me.Info.Name = "Info"
        Me.Info.Size = New System.Drawing.Size(160, 21)
        Me.Info.TabIndex = 54
        Me.Info.Text = ""
        Me.Info.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.PS1)
        Me.GroupBox5.Controls.Add(Me.ComboBox1)
        Me.GroupBox5.Controls.Add(Me.Label7)
        Me.GroupBox5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox5.Location = New System.Drawing.Point(253, 4)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(188, 72)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "EL35.005 Setting"
        '
        'PS1
        '
        Me.PS1.Enabled = False
        Me.PS1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.PS1.Location = New System.Drawing.Point(130, 42)
        Me.PS1.MaxLength = 4
        Me.PS1.Name = "PS1"
        Me.PS1.Size = New System.Drawing.Size(48, 21)
        Me.PS1.TabIndex = 95
        Me.PS1.Text = ""
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label7.Location = New System.Drawing.Point(8, 44)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(104, 17)
        Me.Label7.TabIndex = 52
        Me.Label7.Text = "System Password"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ListView1
        '
        Me.ListView1.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.ListView1.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.ListView1.GridLines = True
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView1.Location = New System.Drawing.Point(7, 8)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Scrollable = False
        Me.ListView1.Size = New System.Drawing.Size(240, 92)
        Me.ListView1.TabIndex = 0
        Me.ListView1.TabStop = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ListView2
        '
        Me.ListView2.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.ListView2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7})
        Me.ListView2.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.ListView2.FullRowSelect = True
        Me.ListView2.GridLines = True
        Me.ListView2.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView2.Location = New System.Drawing.Point(8, 7)
        Me.ListView2.MultiSelect = False
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(432, 102)
        Me.ListView2.TabIndex = 53
        Me.ListView2.TabStop = False
        Me.ListView2.View = System.Windows.Forms.View.Details
        '
        'Loggato
        '
        Me.Loggato.Location = New System.Drawing.Point(145, 189)
        Me.Loggato.Multiline = True
        Me.Loggato.Name = "Loggato"
        Me.Loggato.Size = New System.Drawing.Size(168, 64)
        Me.Loggato.TabIndex = 56
        Me.Loggato.Text = ""
        Me.Loggato.Visible = False
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 2
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem2, Me.MenuItem3})
        Me.MenuItem1.Text = "Hardware Settings"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 0
        Me.MenuItem2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem4, Me.MenuItem5, Me.MenuItem6, Me.MenuItem8})
        Me.MenuItem2.Text = "Port"
        '
        'MenuItem4
        '
        Me.MenuItem4.Checked = True
        Me.MenuItem4.Index = 0
        Me.MenuItem4.Text = "COM1"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 1
        Me.MenuItem5.Text = "COM2"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 2
        Me.MenuItem6.Text = "COM3"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 3
        Me.MenuItem8.Text = "COM4"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 1
        Me.MenuItem3.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem11, Me.MenuItem12, Me.MenuItem13, Me.MenuItem14, Me.MenuItem15, Me.MenuItem16, Me.MenuItem17, Me.MenuItem18, Me.MenuItem19, Me.MenuItem20})
        Me.MenuItem3.Text = "Baudrate"
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 0
        Me.MenuItem11.Text = "110"
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 1
        Me.MenuItem12.Text = "300"
        '
        'MenuItem13
        '
        Me.MenuItem13.Index = 2
        Me.MenuItem13.Text = "1200"
        '
        'MenuItem14
        '
        Me.MenuItem14.Index = 3
        Me.MenuItem14.Text = "2400"
        '
        'MenuItem15
        '
        Me.MenuItem15.Index = 4
        Me.MenuItem15.Text = "4800"
        '
        'MenuItem16
        '
        Me.MenuItem16.Checked = True
        Me.MenuItem16.Index = 5
        Me.MenuItem16.Text = "9600"
        '
        'MenuItem17
        '
        Me.MenuItem17.Index = 6
        Me.MenuItem17.Text = "19200"
        '
        'MenuItem18
        '
        Me.MenuItem18.Index = 7
        Me.MenuItem18.Text = "38400"
        '
        'MenuItem19
        '
        Me.MenuItem19.Index = 8
        Me.MenuItem19.Text = "57600"
        '
        'MenuItem20
        '
        Me.MenuItem20.Index = 9
        Me.MenuItem20.Text = "115200"
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 0
        Me.MenuItem10.Text = "Save..."
        '
        'MenuItem21
        '
        Me.MenuItem21.Index = 1
        Me.MenuItem21.Text = "-"
        '
        'MenuItem22
        '
        Me.MenuItem22.Index = 2
        Me.MenuItem22.Text = "Page Setup"
        '
        'MenuItem23
        '
        Me.MenuItem23.Index = 3
        Me.MenuItem23.Text = "Print Prewiew"
        '
        'MenuItem24
        '
        Me.MenuItem24.Index = 4
        Me.MenuItem24.Text = "Print"
        '
        'MenuItem25
        '
        Me.MenuItem25.Index = 5
        Me.MenuItem25.Text = "-"
        '
        'MenuItem26
        '
        Me.MenuItem26.Index = 6
        Me.MenuItem26.Text = "Exit"
        '
        'MenuItem27
        '
        Me.MenuItem27.Index = 4
        Me.MenuItem27.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem28})
        Me.MenuItem27.Text = "Help"
        '
        'MenuItem28
        '
        Me.MenuItem28.Index = 0
        Me.MenuItem28.Text = "About"
        '
        'MenuItem29
        '
        Me.MenuItem29.Index = 3
        Me.MenuItem29.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem30})
        Me.MenuItem29.Text = "Options"
        '
        'MenuItem30
        '
        Me.MenuItem30.Enabled = False
        Me.MenuItem30.Index = 0
        Me.MenuItem30.Text = "Daldelia"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 1
        Me.MenuItem7.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Connetti})
        Me.MenuItem7.Text = "Connection"
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 0
        Me.MenuItem9.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem10, Me.MenuItem21, Me.MenuItem22, Me.MenuItem23, Me.MenuItem24, Me.MenuItem25, Me.MenuItem26})
        Me.MenuItem9.Text = "&File"
        '
        'MenuPrincipale
        '
        Me.MenuPrincipale.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem9, Me.MenuItem7, Me.MenuItem1, Me.MenuItem29, Me.MenuItem27})
        '
        'PrintDialog1
        '
        Me.PrintDialog1.Document = Me.PrintDocument1
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Location = New System.Drawing.Point(143, 17)
        Me.PrintPreviewDialog1.MinimumSize = New System.Drawing.Size(375, 250)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.TransparencyKey = System.Drawing.Color.Empty
        Me.PrintPreviewDialog1.Visible = False
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Location = New System.Drawing.Point(0, 0)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.TabIndex = 0
        Me.RichTextBox1.Text = ""
        '
        'Status1
        '
        Me.Status1.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.Status1.Width = 10
        '
        'Status2
        '
        Me.Status2.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.Status2.Width = 10
        '
        'Status3
        '
        Me.Status3.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Status3.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.Status3.BorderStyle = System.Windows.Forms.StatusBarPanelBorderStyle.Raised
        Me.Status3.Width = 438
        '
        'StatusBar1
        '
        Me.StatusBar1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.StatusBar1.Location = New System.Drawing.Point(0, 429)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.Status1, Me.Status2, Me.Status3})
        Me.StatusBar1.ShowPanels = True
        Me.StatusBar1.Size = New System.Drawing.Size(458, 22)
        Me.StatusBar1.SizingGrip = False
        Me.StatusBar1.TabIndex = 53
        Me.StatusBar1.Text = "StatusBar1"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.ItemSize = New System.Drawing.Size(85, 18)
        Me.TabControl1.Location = New System.Drawing.Point(1, 4)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(456, 312)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.exp2)
        Me.TabPage1.Controls.Add(Me.exp1)
        Me.TabPage1.Controls.Add(Me.base)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.GroupBox5)
        Me.TabPage1.Controls.Add(Me.ListView1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(448, 286)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Settings"
        '
        'exp2
        '
        Me.exp2.Controls.Add(Me.P15)
        Me.exp2.Controls.Add(Me.P16)
        Me.exp2.Controls.Add(Me.P17)
        Me.exp2.Controls.Add(Me.P18)
        Me.exp2.Controls.Add(Me.P19)
        Me.exp2.Controls.Add(Me.P20)
        Me.exp2.Controls.Add(Me.P21)
        Me.exp2.Controls.Add(Me.P22)
        Me.exp2.Controls.Add(Me.Label22)
        Me.exp2.Controls.Add(Me.Label23)
        Me.exp2.Controls.Add(Me.Label24)
        Me.exp2.Controls.Add(Me.Label25)
        Me.exp2.Controls.Add(Me.Label26)
        Me.exp2.Controls.Add(Me.Label27)
        Me.exp2.Controls.Add(Me.Label28)
        Me.exp2.Controls.Add(Me.Label29)
        Me.exp2.Enabled = False
        Me.exp2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.exp2.Location = New System.Drawing.Point(253, 216)
        Me.exp2.Name = "exp2"
        Me.exp2.Size = New System.Drawing.Size(188, 64)
        Me.exp2.TabIndex = 212
        Me.exp2.TabStop = False
        Me.exp2.Text = "Expansion Inputs 2"
        '
        'P15
        '
        Me.P15.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.P15.Location = New System.Drawing.Point(160, 32)
        Me.P15.MaxLength = 1
        Me.P15.Name = "P15"
        Me.P15.Size = New System.Drawing.Size(22, 21)
        Me.P15.TabIndex = 218
        Me.P15.Text = ""
        Me.P15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'P16
        '
        Me.P16.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.P16.Location = New System.Drawing.Point(138, 32)
        Me.P16.MaxLength = 1
        Me.P16.Name = "P16"
        Me.P16.Size = New System.Drawing.Size(22, 21)
        Me.P16.TabIndex = 217
        Me.P16.Text = ""
        Me.P16.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'P17
        '
        Me.P17.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.P17.Location = New System.Drawing.Point(116, 32)
        Me.P17.MaxLength = 1
        Me.P17.Name = "P17"
        Me.P17.Size = New System.Drawing.Size(22, 21)
        Me.P17.TabIndex = 216
        Me.P17.Text = ""
        Me.P17.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'P18
        '
        Me.P18.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.P18.Location = New System.Drawing.Point(94, 32)
        Me.P18.MaxLength = 1
        Me.P18.Name = "P18"
        Me.P18.Size = New System.Drawing.Size(22, 21)
        Me.P18.TabIndex = 215
        Me.P18.Text = ""
        Me.P18.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'P19
        '
        Me.P19.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.P19.Location = New System.Drawing.Point(72, 32)
        Me.P19.MaxLength = 1
        Me.P19.Name = "P19"
        Me.P19.Size = New System.Drawing.Size(22, 21)
        Me.P19.TabIndex = 214
        Me.P19.Text = ""
        Me.P19.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'P20
        '
        Me.P20.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.P20.Location = New System.Drawing.Point(50, 32)
        Me.P20.MaxLength = 1
        Me.P20.Name = "P20"
        Me.P20.Size = New System.Drawing.Size(22, 21)
        Me.P20.TabIndex = 213
        Me.P20.Text = ""
        Me.P20.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'P21
        '
        Me.P21.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.P21.Location = New System.Drawing.Point(28, 32)
        Me.P21.MaxLength = 1
        Me.P21.Name = "P21"
        Me.P21.Size = New System.Drawing.Size(22, 21)
        Me.P21.TabIndex = 212
        Me.P21.Text = ""
        Me.P21.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'P22
        '
        Me.P22.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.P22.Location = New System.Drawing.Point(6, 32)
        Me.P22.MaxLength = 1
        Me.P22.Name = "P22"
        Me.P22.Size = New System.Drawing.Size(22, 21)
        Me.P22.TabIndex = 211
        Me.P22.Text = ""
        Me.P22.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold)
        Me.Label22.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label22.Location = New System.Drawing.Point(162, 16)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(17, 14)
        Me.Label22.TabIndex = 226
        Me.Label22.Text = "15"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold)
        Me.Label23.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label23.Location = New System.Drawing.Point(140, 16)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(17, 14)
        Me.Label23.TabIndex = 225
        Me.Label23.Text = "16"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold)
        Me.Label24.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label24.Location = New System.Drawing.Point(118, 16)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(17, 14)
        Me.Label24.TabIndex = 224
        Me.Label24.Text = "17"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold)
        Me.Label25.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label25.Location = New System.Drawing.Point(96, 16)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(17, 14)
        Me.Label25.TabIndex = 223
        Me.Label25.Text = "18"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold)
        Me.Label26.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label26.Location = New System.Drawing.Point(74, 16)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(17, 14)
        Me.Label26.TabIndex = 222
        Me.Label26.Text = "19"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold)
        Me.Label27.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label27.Location = New System.Drawing.Point(52, 16)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(17, 14)
        Me.Label27.TabIndex = 221
        Me.Label27.Text = "20"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold)
        Me.Label28.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label28.Location = New System.Drawing.Point(30, 16)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(17, 14)
        Me.Label28.TabIndex = 220
        Me.Label28.Text = "21"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold)
        Me.Label29.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label29.Location = New System.Drawing.Point(8, 16)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(17, 14)
        Me.Label29.TabIndex = 219
        Me.Label29.Text = "22"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'exp1
        '
        Me.exp1.Controls.Add(Me.P7)
        Me.exp1.Controls.Add(Me.P8)
        Me.exp1.Controls.Add(Me.P9)
        Me.exp1.Controls.Add(Me.P10)
        Me.exp1.Controls.Add(Me.P11)
        Me.exp1.Controls.Add(Me.P12)
        Me.exp1.Controls.Add(Me.P13)
        Me.exp1.Controls.Add(Me.P14)
        Me.exp1.Controls.Add(Me.Label14)
        Me.exp1.Controls.Add(Me.Label15)
        Me.exp1.Controls.Add(Me.Label16)
        Me.exp1.Controls.Add(Me.Label17)
        Me.exp1.Controls.Add(Me.Label18)
        Me.exp1.Controls.Add(Me.Label19)
        Me.exp1.Controls.Add(Me.Label20)
        Me.exp1.Controls.Add(Me.Label21)
        Me.exp1.Enabled = False
        Me.exp1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.exp1.Location = New System.Drawing.Point(253, 148)
        Me.exp1.Name = "exp1"
        Me.exp1.Size = New System.Drawing.Size(188, 64)
        Me.exp1.TabIndex = 211
        Me.exp1.TabStop = False
        Me.exp1.Text = "Expansion Inputs 1"
        '
        'P7
        '
        Me.P7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.P7.Location = New System.Drawing.Point(160, 30)
        Me.P7.MaxLength = 1
        Me.P7.Name = "P7"
        Me.P7.Size = New System.Drawing.Size(22, 21)
        Me.P7.TabIndex = 202
        Me.P7.Text = ""
        Me.P7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'P8
        '
        Me.P8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.P8.Location = New System.Drawing.Point(138, 30)
        Me.P8.MaxLength = 1
        Me.P8.Name = "P8"
        Me.P8.Size = New System.Drawing.Size(22, 21)
        Me.P8.TabIndex = 201
        Me.P8.Text = ""
        Me.P8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'P9
        '
        Me.P9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.P9.Location = New System.Drawing.Point(116, 30)
        Me.P9.MaxLength = 1
        Me.P9.Name = "P9"
        Me.P9.Size = New System.Drawing.Size(22, 21)
        Me.P9.TabIndex = 200
        Me.P9.Text = ""
        Me.P9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'P10
        '
        Me.P10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.P10.Location = New System.Drawing.Point(94, 30)
        Me.P10.MaxLength = 1
        Me.P10.Name = "P10"
        Me.P10.Size = New System.Drawing.Size(22, 21)
        Me.P10.TabIndex = 199
        Me.P10.Text = ""
        Me.P10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'P11
        '
        Me.P11.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.P11.Location = New System.Drawing.Point(72, 30)
        Me.P11.MaxLength = 1
        Me.P11.Name = "P11"
        Me.P11.Size = New System.Drawing.Size(22, 21)
        Me.P11.TabIndex = 198
        Me.P11.Text = ""
        Me.P11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'P12
        '
        Me.P12.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.P12.Location = New System.Drawing.Point(50, 30)
        Me.P12.MaxLength = 1
        Me.P12.Name = "P12"
        Me.P12.Size = New System.Drawing.Size(22, 21)
        Me.P12.TabIndex = 197
        Me.P12.Text = ""
        Me.P12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'P13
        '
        Me.P13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.P13.Location = New System.Drawing.Point(28, 30)
        Me.P13.MaxLength = 1
        Me.P13.Name = "P13"
        Me.P13.Size = New System.Drawing.Size(22, 21)
        Me.P13.TabIndex = 196
        Me.P13.Text = ""
        Me.P13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'P14
        '
        Me.P14.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.P14.Location = New System.Drawing.Point(6, 30)
        Me.P14.MaxLength = 1
        Me.P14.Name = "P14"
        Me.P14.Size = New System.Drawing.Size(22, 21)
        Me.P14.TabIndex = 195
        Me.P14.Text = ""
        Me.P14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold)
        Me.Label14.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label14.Location = New System.Drawing.Point(166, 14)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(10, 14)
        Me.Label14.TabIndex = 210
        Me.Label14.Text = "7"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold)
        Me.Label15.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label15.Location = New System.Drawing.Point(144, 14)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(10, 14)
        Me.Label15.TabIndex = 209
        Me.Label15.Text = "8"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold)
        Me.Label16.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label16.Location = New System.Drawing.Point(122, 14)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(10, 14)
        Me.Label16.TabIndex = 208
        Me.Label16.Text = "9"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold)
        Me.Label17.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label17.Location = New System.Drawing.Point(96, 14)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(17, 14)
        Me.Label17.TabIndex = 207
        Me.Label17.Text = "10"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold)
        Me.Label18.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label18.Location = New System.Drawing.Point(74, 14)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(17, 14)
        Me.Label18.TabIndex = 206
        Me.Label18.Text = "11"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold)
        Me.Label19.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label19.Location = New System.Drawing.Point(52, 14)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(17, 14)
        Me.Label19.TabIndex = 205
        Me.Label19.Text = "12"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold)
        Me.Label20.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label20.Location = New System.Drawing.Point(30, 14)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(17, 14)
        Me.Label20.TabIndex = 204
        Me.Label20.Text = "13"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold)
        Me.Label21.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label21.Location = New System.Drawing.Point(8, 14)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(17, 14)
        Me.Label21.TabIndex = 203
        Me.Label21.Text = "14"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'base
        '
        Me.base.Controls.Add(Me.P1)
        Me.base.Controls.Add(Me.P2)
        Me.base.Controls.Add(Me.P3)
        Me.base.Controls.Add(Me.P4)
        Me.base.Controls.Add(Me.P5)
        Me.base.Controls.Add(Me.P6)
        Me.base.Controls.Add(Me.X2)
        Me.base.Controls.Add(Me.X1)
        Me.base.Controls.Add(Me.Label13)
        Me.base.Controls.Add(Me.Label12)
        Me.base.Controls.Add(Me.Label11)
        Me.base.Controls.Add(Me.Label10)
        Me.base.Controls.Add(Me.Label9)
        Me.base.Controls.Add(Me.Label6)
        Me.base.Controls.Add(Me.Label5)
        Me.base.Controls.Add(Me.Label4)
        Me.base.Enabled = False
        Me.base.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.base.Location = New System.Drawing.Point(253, 80)
        Me.base.Name = "base"
        Me.base.Size = New System.Drawing.Size(188, 64)
        Me.base.TabIndex = 210
        Me.base.TabStop = False
        Me.base.Text = "EL35.005 Local Inputs"
        '
        'P1
        '
        Me.P1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.P1.Location = New System.Drawing.Point(160, 32)
        Me.P1.MaxLength = 1
        Me.P1.Name = "P1"
        Me.P1.Size = New System.Drawing.Size(22, 21)
        Me.P1.TabIndex = 169
        Me.P1.Text = ""
        Me.P1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'P2
        '
        Me.P2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.P2.Location = New System.Drawing.Point(138, 32)
        Me.P2.MaxLength = 1
        Me.P2.Name = "P2"
        Me.P2.Size = New System.Drawing.Size(22, 21)
        Me.P2.TabIndex = 168
        Me.P2.Text = ""
        Me.P2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'P3
        '
        Me.P3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.P3.Location = New System.Drawing.Point(116, 32)
        Me.P3.MaxLength = 1
        Me.P3.Name = "P3"
        Me.P3.Size = New System.Drawing.Size(22, 21)
        Me.P3.TabIndex = 167
        Me.P3.Text = ""
        Me.P3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'P4
        '
        Me.P4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.P4.Location = New System.Drawing.Point(94, 32)
        Me.P4.MaxLength = 1
        Me.P4.Name = "P4"
        Me.P4.Size = New System.Drawing.Size(22, 21)
        Me.P4.TabIndex = 166
        Me.P4.Text = ""
        Me.P4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'P5
        '
        Me.P5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.P5.Location = New System.Drawing.Point(72, 32)
        Me.P5.MaxLength = 1
        Me.P5.Name = "P5"
        Me.P5.Size = New System.Drawing.Size(22, 21)
        Me.P5.TabIndex = 165
        Me.P5.Text = ""
        Me.P5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'P6
        '
        Me.P6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.P6.Location = New System.Drawing.Point(50, 32)
        Me.P6.MaxLength = 1
        Me.P6.Name = "P6"
        Me.P6.Size = New System.Drawing.Size(22, 21)
        Me.P6.TabIndex = 164
        Me.P6.Text = ""
        Me.P6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'X2
        '
        Me.X2.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.X2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.X2.Location = New System.Drawing.Point(28, 32)
        Me.X2.MaxLength = 1
        Me.X2.Name = "X2"
        Me.X2.ReadOnly = True
        Me.X2.Size = New System.Drawing.Size(22, 21)
        Me.X2.TabIndex = 163
        Me.X2.Text = "1"
        Me.X2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'X1
        '
        Me.X1.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.X1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.X1.Location = New System.Drawing.Point(6, 32)
        Me.X1.MaxLength = 1
        Me.X1.Name = "X1"
        Me.X1.ReadOnly = True
        Me.X1.Size = New System.Drawing.Size(22, 21)
        Me.X1.TabIndex = 159
        Me.X1.Text = "1"
        Me.X1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold)
        Me.Label13.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label13.Location = New System.Drawing.Point(166, 16)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(10, 14)
        Me.Label13.TabIndex = 177
        Me.Label13.Text = "1"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold)
        Me.Label12.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label12.Location = New System.Drawing.Point(144, 16)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(10, 14)
        Me.Label12.TabIndex = 176
        Me.Label12.Text = "2"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold)
        Me.Label11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label11.Location = New System.Drawing.Point(123, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(10, 14)
        Me.Label11.TabIndex = 175
        Me.Label11.Text = "3"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold)
        Me.Label10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label10.Location = New System.Drawing.Point(100, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(10, 14)
        Me.Label10.TabIndex = 174
        Me.Label10.Text = "4"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold)
        Me.Label9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label9.Location = New System.Drawing.Point(78, 16)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(10, 14)
        Me.Label9.TabIndex = 173
        Me.Label9.Text = "5"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold)
        Me.Label6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label6.Location = New System.Drawing.Point(57, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(10, 14)
        Me.Label6.TabIndex = 172
        Me.Label6.Text = "6"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold)
        Me.Label5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label5.Location = New System.Drawing.Point(35, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(0, 14)
        Me.Label5.TabIndex = 171
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold)
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(12, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(0, 14)
        Me.Label4.TabIndex = 170
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Controls.Add(Me.ListView2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(448, 286)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Signalling SMS"
        Me.TabPage2.Visible = False
        '
        'RS232
        '
        Me.RS232.Enabled = True
        Me.RS232.Location = New System.Drawing.Point(0, 0)
        Me.RS232.Name = "RS232"
        Me.RS232.OcxState = CType(resources.GetObject("RS232.OcxState"), System.Windows.Forms.AxHost.State)
        Me.RS232.Size = New System.Drawing.Size(38, 38)
        Me.RS232.TabIndex = 178
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(458, 451)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.RS232)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.Data)
        Me.Controls.Add(Me.Loggato)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Menu = Me.MenuPrincipale
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CELSOFT5 Version 1.0.0"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.Status1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Status2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Status3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.exp2.ResumeLayout(False)
        Me.exp1.ResumeLayout(False)
        Me.base.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        CType(Me.RS232, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
