' Event handlers for a form that drives a phone over a serial line with AT commands. The port and
' speed menus feed Connetti_Click, which opens the RS232 control and starts apriporta. The other
' buttons check the form's input, sometimes write an AT command straight to RS232.Output, and then
' start a named background thread (ListaSMS, Salva_Rubrica, Invia_SMS, Cancella_SMS, PINPUK,
' servizi, salva1, stampa1) so the form stays responsive. The handlers share RS232, the Datalog
' log, the Data box, and an edit mode held by Posizione and Button2's text: index 0 with "Save"
' means a new message, and a higher index with "Modify" means a message loaded from ListView2.
' With Option Strict Off, lines such as Coms = 1 and Caratteri.Text = Messaggio.TextLength convert
' between numbers and strings implicitly.
Option Strict Off
Option Explicit On
Imports System.Threading
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form opens in new-message mode, with Posizione on its first entry and the four group
        ' boxes locked.
        Posizione.SelectedIndex = 0
        GroupBox1.Enabled = False
        GroupBox2.Enabled = False
        GroupBox3.Enabled = False
        GroupBox5.Enabled = False
        ' Seeds the counter with any text already in Messaggio, because Messaggio_KeyPress only
        ' updates it on later keystrokes.
        Caratteri.Text = Messaggio.TextLength
    End Sub
    Private Sub Form1_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        On Error Resume Next

    End Sub
    ''' <summary>
    ''' Focus landing on this display is sent straight to the tab strip, so no caret or typing can
    ''' stay in it; the next four handlers do the same for Posizione, CREG, Info and COPS.
    ''' </summary>
    Private Sub Datalog_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Datalog.GotFocus
        TabControl1.Focus()
    End Sub

    Private Sub Posizione_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Posizione.GotFocus
        TabControl1.Focus()
    End Sub
    Private Sub CREG_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CREG.GotFocus
        TabControl1.Focus()
    End Sub
    Private Sub Info_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Info.GotFocus
        TabControl1.Focus()
    End Sub

    Private Sub COPS_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles COPS.GotFocus
        TabControl1.Focus()
    End Sub

    ''' <summary>
    ''' X1 and X2 pass their focus to Base in the same way, so the caret never stays in them.
    ''' </summary>
    Private Sub X1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles X1.GotFocus
        Base.Focus()
    End Sub

    Private Sub X2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles X2.GotFocus
        Base.Focus()
    End Sub

    ''' <summary>
    ''' Each higher level enables more input: index 0 enables PS1 and Base only, index 1 adds exp1,
    ''' and index 2 adds exp2 as well. Salva_Mod_Click checks fields on the same scale: P1–P6, then
    ''' P1–P14, then P1–P22. Any other index, such as -1 with no selection, changes nothing.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        If ComboBox1.SelectedIndex = 0 Then
            PS1.Enabled = True
            Base.Enabled = True
            exp1.Enabled = False
            exp2.Enabled = False
            Cancella.Enabled = True
            Salva_Mod.Enabled = True
            PS1.Focus()
        ElseIf ComboBox1.SelectedIndex = 1 Then
            PS1.Enabled = True
            Base.Enabled = True
            exp1.Enabled = True
            exp2.Enabled = False
            Cancella.Enabled = True
            Salva_Mod.Enabled = True
            PS1.Focus()
        ElseIf ComboBox1.SelectedIndex = 2 Then
            PS1.Enabled = True
            Base.Enabled = True
            exp1.Enabled = True
            exp2.Enabled = True
            Cancella.Enabled = True
            Salva_Mod.Enabled = True
            PS1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Draws a growing arrow after the message in four 300 ms steps, so the calling thread is held
    ''' for about 1.2 s in total; the last two assignments write the same full arrow.
    ''' </summary>
    Private Sub Avanzamento(ByVal Messaggio As String)
        Status1.Text = Messaggio + " -    "
        System.Threading.Thread.Sleep(300)
        Status1.Text = Messaggio + " --   "
        System.Threading.Thread.Sleep(300)
        Status1.Text = Messaggio + " ---  "
        System.Threading.Thread.Sleep(300)
        Status1.Text = Messaggio + " ---->"
        System.Threading.Thread.Sleep(300)
        Status1.Text = Messaggio + " ---->"
    End Sub

    ''' <summary>
    ''' Coms and Bd are strings set from numbers, so .CommPort and .Settings get their values by
    ''' implicit conversion. Porta_Click leaves one checked item per menu. If nothing was ever
    ''' checked, the variable stays Nothing.
    ''' </summary>
    Private Sub Connetti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Connetti.Click
        Dim Bd, Coms As String
        If MenuItem4.Checked = True Then
            Coms = 1
        ElseIf MenuItem5.Checked = True Then
            Coms = 2
        ElseIf MenuItem6.Checked = True Then
            Coms = 3
        ElseIf MenuItem8.Checked = True Then
            Coms = 4
        End If

        ' Each line below is tested on its own, so if several items were checked the last one
        ' would win. For example, MenuItem16 gives Bd = 9600 and, with MenuItem5 checked, Settings
        ' becomes "9600,n,8,1".
        If MenuItem11.Checked = True Then Bd = 110
        If MenuItem12.Checked = True Then Bd = 300
        If MenuItem13.Checked = True Then Bd = 1200
        If MenuItem14.Checked = True Then Bd = 2400
        If MenuItem15.Checked = True Then Bd = 4800
        If MenuItem16.Checked = True Then Bd = 9600
        If MenuItem17.Checked = True Then Bd = 19200
        If MenuItem18.Checked = True Then Bd = 38400
        If MenuItem19.Checked = True Then Bd = 57600
        If MenuItem20.Checked = True Then Bd = 115200

        With RS232
            .CommPort = Coms
            .Settings = Bd & ",n,8,1"
        End With
        Try
            ' The button is disabled before the port opens, so a second click can't try to open it
            ' again. On failure the Catch turns it back on and clears CREG.
            Connetti.Enabled = False
            ' CREG shows the line with dots in place of commas, e.g. "COM2 9600.n.8.1".
            CREG.Text = "COM" & Coms & " " & RS232.Settings.Replace(",", ".")
            ' apriporta is started only when PortOpen = True did not throw. An exception here
            ' skips straight to the Catch, so no thread is started.
            RS232.PortOpen = True
            Dim mythread1 As New Thread(AddressOf apriporta)
            mythread1.Name = "CONNESSIONE"
            mythread1.Start()
        Catch ex As Exception
            Status2.Text = Msg.GetString("Msg2")
            Connetti.Enabled = True
            CREG.Clear()
        End Try
    End Sub

    Private Sub Importa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Importa.Click
        ' Importing drops any message loaded for modification: Button2 goes back to "Save", Reset
        ' is disabled and Posizione returns to 0.
        Button2.Text = "Save"
        Reset.Enabled = False
        Posizione.SelectedIndex = 0
        Datalog.AppendText(Msg.GetString("Msg22"))
        ' GroupBox6 is locked while ListaSMS runs.
        GroupBox6.Enabled = False
        Dim thr As New Thread(AddressOf ListaSMS)
        thr.Name = "IMPORTA SMS"
        thr.Start()
    End Sub

    Private Sub Cancella_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancella.Click
        GroupBox2.Enabled = False
        Datalog.AppendText(Msg.GetString("Msg23"))
        ' The phonebook view and the Data box are emptied before the reload, so Ricarica_Rubrica
        ' fills them from nothing.
        ListView1.Items.Clear()
        Data.Clear()
        ' The command is written on the form's thread before Ricarica_Rubrica starts; Chr(34) puts
        ' the quotes around the storage name SM.
        RS232.Output = "AT^SPBD=" & Chr(34) & "SM" & Chr(34) & vbCrLf

        Dim thr As New Thread(AddressOf Ricarica_Rubrica)
        thr.Name = "RICARICA RUBRICA"
        thr.Start()
    End Sub

    Private Sub Salva_Mod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Salva_Mod.Click
        ' Each empty required field gets its own critical balloon, and PS1 gets one unless it
        ' holds exactly 4 characters. Saving starts only when PS1 has 4 characters and every
        ' required field has exactly 1. Index 0 checks 7 fields (PS1, P1–P6), index 1 checks 15,
        ' and index 2 checks 23.
        If ComboBox1.SelectedIndex = 0 Then

            If P1.TextLength = 0 Then
                BallonTip.ShowEditTip(P1, Msg.GetString("Msg18"),
                                           Msg.GetString("Msg73") & vbCrLf &
                                           Msg.GetString("Msg74"), BallonTip.BallonTipIcons.Critical)
            End If
            If P2.TextLength = 0 Then
                BallonTip.ShowEditTip(P2, Msg.GetString("Msg18"),
                                           Msg.GetString("Msg73") & vbCrLf &
                                           Msg.GetString("Msg74"), BallonTip.BallonTipIcons.Critical)
            End If
            If P3.TextLength = 0 Then
                BallonTip.ShowEditTip(P3, Msg.GetString("Msg18"),
                                           Msg.GetString("Msg73") & vbCrLf &
                                           Msg.GetString("Msg74"), BallonTip.BallonTipIcons.Critical)
            End If
            If P4.TextLength = 0 Then
                BallonTip.ShowEditTip(P4, Msg.GetString("Msg18"),
                                           Msg.GetString("Msg73") & vbCrLf &
                                           Msg.GetString("Msg74"), BallonTip.BallonTipIcons.Critical)
            End If
            If P5.TextLength = 0 Then
                BallonTip.ShowEditTip(P5, Msg.GetString("Msg18"),
                                           Msg.GetString("Msg73") & vbCrLf &
                                           Msg.GetString("Msg74"), BallonTip.BallonTipIcons.Critical)
            End If
            If P6.TextLength = 0 Then
                BallonTip.ShowEditTip(P6, Msg.GetString("Msg18"),
                                           Msg.GetString("Msg73") & vbCrLf &
                                           Msg.GetString("Msg74"), BallonTip.BallonTipIcons.Critical)
            End If
            If PS1.TextLength <> 4 Then
                BallonTip.ShowEditTip(PS1, Msg.GetString("Msg18"), Msg.GetString("Msg20"), BallonTip.BallonTipIcons.Critical)
            End If

            If PS1.TextLength = 4 And P1.TextLength = 1 And P2.TextLength = 1 And P3.TextLength = 1 And P4.TextLength = 1 And P5.TextLength = 1 And P6.TextLength = 1 Then
                ' Two log lines are written and ListView1 is cleared before Salva_Rubrica starts,
                ' so the list shows only what comes back after the save.
                Datalog.AppendText(Msg.GetString("Msg24") & vbCrLf)
                Datalog.AppendText(Msg.GetString("Msg25"))
                ListView1.Items.Clear()
                Dim thr As New Thread(AddressOf Salva_Rubrica)
                thr.Name = "SALVA RUBRICA"
                thr.Start()
            End If

        ElseIf ComboBox1.SelectedIndex = 1 Then
            ' P7–P14 use the Msg75 tip. The P1–P6 checks are repeated below, because this level
            ' also needs the fields of index 0.
            If P7.TextLength = 0 Then
                BallonTip.ShowEditTip(P7, Msg.GetString("Msg18"),
                                           Msg.GetString("Msg75") & vbCrLf &
                                           Msg.GetString("Msg74"), BallonTip.BallonTipIcons.Critical)
            End If
            If P8.TextLength = 0 Then
                BallonTip.ShowEditTip(P8, Msg.GetString("Msg18"),
                                           Msg.GetString("Msg75") & vbCrLf &
                                           Msg.GetString("Msg74"), BallonTip.BallonTipIcons.Critical)
            End If
            If P9.TextLength = 0 Then
                BallonTip.ShowEditTip(P9, Msg.GetString("Msg18"),
                                           Msg.GetString("Msg75") & vbCrLf &
                                           Msg.GetString("Msg74"), BallonTip.BallonTipIcons.Critical)
            End If
            If P10.TextLength = 0 Then
                BallonTip.ShowEditTip(P10, Msg.GetString("Msg18"),
                                           Msg.GetString("Msg75") & vbCrLf &
                                           Msg.GetString("Msg74"), BallonTip.BallonTipIcons.Critical)
            End If
            If P11.TextLength = 0 Then
                BallonTip.ShowEditTip(P11, Msg.GetString("Msg18"),
                                           Msg.GetString("Msg75") & vbCrLf &
                                           Msg.GetString("Msg74"), BallonTip.BallonTipIcons.Critical)
            End If
            If P12.TextLength = 0 Then
                BallonTip.ShowEditTip(P12, Msg.GetString("Msg18"),
                                           Msg.GetString("Msg75") & vbCrLf &
                                           Msg.GetString("Msg74"), BallonTip.BallonTipIcons.Critical)
            End If
            If P13.TextLength = 0 Then
                BallonTip.ShowEditTip(P13, Msg.GetString("Msg18"),
                                           Msg.GetString("Msg75") & vbCrLf &
                                           Msg.GetString("Msg74"), BallonTip.BallonTipIcons.Critical)
            End If
            If P14.TextLength = 0 Then
                BallonTip.ShowEditTip(P14, Msg.GetString("Msg18"),
                                           Msg.GetString("Msg75") & vbCrLf &
                                           Msg.GetString("Msg74"), BallonTip.BallonTipIcons.Critical)
            End If

            If P1.TextLength = 0 Then
                BallonTip.ShowEditTip(P1, Msg.GetString("Msg18"),
                                           Msg.GetString("Msg73") & vbCrLf &
                                           Msg.GetString("Msg74"), BallonTip.BallonTipIcons.Critical)
            End If
            If P2.TextLength = 0 Then
                BallonTip.ShowEditTip(P2, Msg.GetString("Msg18"),
                                           Msg.GetString("Msg73") & vbCrLf &
                                           Msg.GetString("Msg74"), BallonTip.BallonTipIcons.Critical)
            End If
            If P3.TextLength = 0 Then
                BallonTip.ShowEditTip(P3, Msg.GetString("Msg18"),
                                           Msg.GetString("Msg73") & vbCrLf &
                                           Msg.GetString("Msg74"), BallonTip.BallonTipIcons.Critical)
            End If
            If P4.TextLength = 0 Then
                BallonTip.ShowEditTip(P4, Msg.GetString("Msg18"),
                                           Msg.GetString("Msg73") & vbCrLf &
                                           Msg.GetString("Msg74"), BallonTip.BallonTipIcons.Critical)
            End If
            If P5.TextLength = 0 Then
                BallonTip.ShowEditTip(P5, Msg.GetString("Msg18"),
                                           Msg.GetString("Msg73") & vbCrLf &
                                           Msg.GetString("Msg74"), BallonTip.BallonTipIcons.Critical)
            End If
            If P6.TextLength = 0 Then
                BallonTip.ShowEditTip(P6, Msg.GetString("Msg18"),
                                           Msg.GetString("Msg73") & vbCrLf &
                                           Msg.GetString("Msg74"), BallonTip.BallonTipIcons.Critical)
            End If
            If PS1.TextLength <> 4 Then
                BallonTip.ShowEditTip(PS1, Msg.GetString("Msg18"), Msg.GetString("Msg20"), BallonTip.BallonTipIcons.Critical)
            End If

            If PS1.TextLength = 4 And P1.TextLength = 1 And P2.TextLength = 1 And P3.TextLength = 1 And P4.TextLength = 1 And P5.TextLength = 1 And P6.TextLength = 1 And P7.TextLength = 1 And P8.TextLength = 1 And P9.TextLength = 1 And P10.TextLength = 1 And P11.TextLength = 1 And P12.TextLength = 1 And P13.TextLength = 1 And P14.TextLength = 1 Then
                Datalog.AppendText(Msg.GetString("Msg24") & vbCrLf)
                Datalog.AppendText(Msg.GetString("Msg25"))
                ListView1.Items.Clear()
                Dim thr As New Thread(AddressOf Salva_Rubrica)
                thr.Name = "SALVA RUBRICA"
                thr.Start()
            End If
        ElseIf ComboBox1.SelectedIndex = 2 Then
            ' P15–P22 use the Msg76 tip, and the checks for P7–P14 and P1–P6 follow, so all 22
            ' fields and PS1 are tested.
            If P15.TextLength = 0 Then
                BallonTip.ShowEditTip(P15, Msg.GetString("Msg18"),
                                           Msg.GetString("Msg76") & vbCrLf &
                                           Msg.GetString("Msg74"), BallonTip.BallonTipIcons.Critical)
            End If
            If P16.TextLength = 0 Then
                BallonTip.ShowEditTip(P16, Msg.GetString("Msg18"),
                                           Msg.GetString("Msg76") & vbCrLf &
                                           Msg.GetString("Msg74"), BallonTip.BallonTipIcons.Critical)
            End If
            If P17.TextLength = 0 Then
                BallonTip.ShowEditTip(P17, Msg.GetString("Msg18"),
                                           Msg.GetString("Msg76") & vbCrLf &
                                           Msg.GetString("Msg74"), BallonTip.BallonTipIcons.Critical)
            End If
            If P18.TextLength = 0 Then
                BallonTip.ShowEditTip(P18, Msg.GetString("Msg18"),
                                           Msg.GetString("Msg76") & vbCrLf &
                                           Msg.GetString("Msg74"), BallonTip.BallonTipIcons.Critical)
            End If
            If P19.TextLength = 0 Then
                BallonTip.ShowEditTip(P19, Msg.GetString("Msg18"),
                                           Msg.GetString("Msg76") & vbCrLf &
                                           Msg.GetString("Msg74"), BallonTip.BallonTipIcons.Critical)
            End If
            If P20.TextLength = 0 Then
                BallonTip.ShowEditTip(P20, Msg.GetString("Msg18"),
                                           Msg.GetString("Msg76") & vbCrLf &
                                           Msg.GetString("Msg74"), BallonTip.BallonTipIcons.Critical)
            End If
            If P21.TextLength = 0 Then
                BallonTip.ShowEditTip(P21, Msg.GetString("Msg18"),
                                           Msg.GetString("Msg76") & vbCrLf &
                                           Msg.GetString("Msg74"), BallonTip.BallonTipIcons.Critical)
            End If
            If P22.TextLength = 0 Then
                BallonTip.ShowEditTip(P22, Msg.GetString("Msg18"),
                                           Msg.GetString("Msg76") & vbCrLf &
                                           Msg.GetString("Msg74"), BallonTip.BallonTipIcons.Critical)
            End If
            If P7.TextLength = 0 Then
                BallonTip.ShowEditTip(P7, Msg.GetString("Msg18"),
                                           Msg.GetString("Msg75") & vbCrLf &
                                           Msg.GetString("Msg74"), BallonTip.BallonTipIcons.Critical)
            End If
            If P8.TextLength = 0 Then
                BallonTip.ShowEditTip(P8, Msg.GetString("Msg18"),
                                           Msg.GetString("Msg75") & vbCrLf &
                                           Msg.GetString("Msg74"), BallonTip.BallonTipIcons.Critical)
            End If
            If P9.TextLength = 0 Then
                BallonTip.ShowEditTip(P9, Msg.GetString("Msg18"),
                                           Msg.GetString("Msg75") & vbCrLf &
                                           Msg.GetString("Msg74"), BallonTip.BallonTipIcons.Critical)
            End If
            If P10.TextLength = 0 Then
                BallonTip.ShowEditTip(P10, Msg.GetString("Msg18"),
                                           Msg.GetString("Msg75") & vbCrLf &
                                           Msg.GetString("Msg74"), BallonTip.BallonTipIcons.Critical)
            End If
            If P11.TextLength = 0 Then
                BallonTip.ShowEditTip(P11, Msg.GetString("Msg18"),
                                           Msg.GetString("Msg75") & vbCrLf &
                                           Msg.GetString("Msg74"), BallonTip.BallonTipIcons.Critical)
            End If
            If P12.TextLength = 0 Then
                BallonTip.ShowEditTip(P12, Msg.GetString("Msg18"),
                                           Msg.GetString("Msg75") & vbCrLf &
                                           Msg.GetString("Msg74"), BallonTip.BallonTipIcons.Critical)
            End If
            If P13.TextLength = 0 Then
                BallonTip.ShowEditTip(P13, Msg.GetString("Msg18"),
                                           Msg.GetString("Msg75") & vbCrLf &
                                           Msg.GetString("Msg74"), BallonTip.BallonTipIcons.Critical)
            End If
            If P14.TextLength = 0 Then
                BallonTip.ShowEditTip(P14, Msg.GetString("Msg18"),
                                           Msg.GetString("Msg75") & vbCrLf &
                                           Msg.GetString("Msg74"), BallonTip.BallonTipIcons.Critical)
            End If

            If P1.TextLength = 0 Then
                BallonTip.ShowEditTip(P1, Msg.GetString("Msg18"),
                                           Msg.GetString("Msg73") & vbCrLf &
                                           Msg.GetString("Msg74"), BallonTip.BallonTipIcons.Critical)
            End If
            If P2.TextLength = 0 Then
                BallonTip.ShowEditTip(P2, Msg.GetString("Msg18"),
                                           Msg.GetString("Msg73") & vbCrLf &
                                           Msg.GetString("Msg74"), BallonTip.BallonTipIcons.Critical)
            End If
            If P3.TextLength = 0 Then
                BallonTip.ShowEditTip(P3, Msg.GetString("Msg18"),
                                           Msg.GetString("Msg73") & vbCrLf &
                                           Msg.GetString("Msg74"), BallonTip.BallonTipIcons.Critical)
            End If
            If P4.TextLength = 0 Then
                BallonTip.ShowEditTip(P4, Msg.GetString("Msg18"),
                                           Msg.GetString("Msg73") & vbCrLf &
                                           Msg.GetString("Msg74"), BallonTip.BallonTipIcons.Critical)
            End If
            If P5.TextLength = 0 Then
                BallonTip.ShowEditTip(P5, Msg.GetString("Msg18"),
                                           Msg.GetString("Msg73") & vbCrLf &
                                           Msg.GetString("Msg74"), BallonTip.BallonTipIcons.Critical)
            End If
            If P6.TextLength = 0 Then
                BallonTip.ShowEditTip(P6, Msg.GetString("Msg18"),
                                           Msg.GetString("Msg73") & vbCrLf &
                                           Msg.GetString("Msg74"), BallonTip.BallonTipIcons.Critical)
            End If
            If PS1.TextLength <> 4 Then
                BallonTip.ShowEditTip(PS1, Msg.GetString("Msg18"), Msg.GetString("Msg20"), BallonTip.BallonTipIcons.Critical)
            End If

            ' All 23 conditions are joined with And, so every TextLength is read before the result
            ' is known; one missing character anywhere stops the save.
            If PS1.TextLength = 4 And P1.TextLength = 1 And P2.TextLength = 1 And P3.TextLength = 1 And P4.TextLength = 1 And P5.TextLength = 1 And P6.TextLength = 1 And P7.TextLength = 1 And P8.TextLength = 1 And P9.TextLength = 1 And P10.TextLength = 1 And P11.TextLength = 1 And P12.TextLength = 1 And P13.TextLength = 1 And P14.TextLength = 1 And P15.TextLength = 1 And P16.TextLength = 1 And P17.TextLength = 1 And P18.TextLength = 1 And P19.TextLength = 1 And P20.TextLength = 1 And P21.TextLength = 1 And P22.TextLength = 1 Then
                Datalog.AppendText(Msg.GetString("Msg24") & vbCrLf)
                Datalog.AppendText(Msg.GetString("Msg25"))
                ListView1.Items.Clear()
                Dim thr As New Thread(AddressOf Salva_Rubrica)
                thr.Name = "SALVA RUBRICA"
                thr.Start()
            End If
        End If

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Data is emptied on every click, even when a balloon then stops the send.
        Data.Clear()
        ' The number is checked before the text, so only one tip shows per click.
        If Numero.TextLength = 0 Then
            BallonTip.ShowEditTip(Numero, Msg.GetString("Msg17"), Msg.GetString("Msg29"), BallonTip.BallonTipIcons.Info)

        ElseIf Messaggio.TextLength = 0 Then
            BallonTip.ShowEditTip(Messaggio, Msg.GetString("Msg17"), Msg.GetString("Msg28"), BallonTip.BallonTipIcons.Info)

        Else
            ' The form goes back to new-message mode at once, but the Posizione index is still
            ' read below for the log and the delete.
            Reset.Enabled = False
            Button2.Text = "Save"
            If Posizione.SelectedIndex = 0 Then Datalog.AppendText(Msg.GetString("Msg27"))
            If Posizione.SelectedIndex > 0 Then Datalog.AppendText(Msg.GetString("Msg26"))
            GroupBox6.Enabled = False
            If Posizione.SelectedIndex > 0 Then
                ' In modify mode the old message is deleted first: for Posizione index 3 the line
                ' sent is "AT+CMGD=3" followed by CR LF. Invia_SMS starts only after this write.
                RS232.Output = "AT+CMGD=" & Posizione.SelectedIndex & vbCrLf
            End If
            Dim thr As New Thread(AddressOf Invia_SMS)
            thr.Name = "TESTO SMS"
            thr.Start()
        End If

    End Sub

    Private Sub CancellaSMS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancellaSMS.Click
        ' Every menu and group whose command would also use the serial line is disabled while
        ' Cancella_SMS runs: the Form4 dialog, save, preview, print, both group boxes, and Reset.
        MenuItem30.Enabled = False
        GroupBox3.Enabled = False
        GroupBox2.Enabled = False
        MenuItem10.Enabled = False
        MenuItem23.Enabled = False
        MenuItem24.Enabled = False
        Reset.Enabled = False
        Button2.Text = "Save"
        ' Edit mode is dropped, as in Reset_Click, before the messages are deleted.
        Posizione.SelectedIndex = 0
        Datalog.AppendText(Msg.GetString("Msg30"))
        GroupBox6.Enabled = False
        Data.Clear()
        Dim thr As New Thread(AddressOf Cancella_SMS)
        thr.Name = "CANCELLA SMS"
        thr.Start()
    End Sub

    Private Sub Reset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Reset.Click
        ' Back to a new message: Numero and Messaggio keep their text, but Save will no longer
        ' delete a stored message first.
        Reset.Enabled = False
        Posizione.SelectedIndex = 0
        Button2.Text = "Save"
    End Sub
    Private Sub PINbut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PINbut.Click
        ' PINPUK runs on its own thread, like the other commands that talk to the phone.
        Dim thr As New Thread(AddressOf PINPUK)
        thr.Name = "INSERIMENTO PIN"
        thr.Start()
    End Sub
    ''' <summary>
    ''' Port and speed: the item clicked becomes the only one checked in its menu, the one that
    ''' Connetti_Click reads.
    ''' </summary>
    Private Sub Porta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click, MenuItem5.Click, MenuItem6.Click, MenuItem8.Click, MenuItem11.Click, MenuItem12.Click, MenuItem13.Click, MenuItem14.Click, MenuItem15.Click, MenuItem16.Click, MenuItem17.Click, MenuItem18.Click, MenuItem19.Click, MenuItem20.Click
        ' Only items of the clicked item's own parent menu are touched. Clicking an item that is
        ' already checked leaves it checked, so a menu can't end up with nothing checked once an
        ' item has been picked.
        For Each Voce As MenuItem In CType(sender, MenuItem).Parent.MenuItems
            Voce.Checked = Voce Is sender
        Next
    End Sub

    ''' <summary>
    ''' The open line can't change: while the port is open, the port and speed items are disabled.
    ''' Mono raises Popup, not Click, when such a submenu opens.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click, MenuItem3.Click, MenuItem2.Popup, MenuItem3.Popup
        ' The check runs every time the submenu opens, so its items follow the port's state at
        ' that moment.
        For Each Voce As MenuItem In CType(sender, MenuItem).MenuItems
            Voce.Enabled = Not RS232.PortOpen
        Next
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        ' The save runs on a thread named SALVA.
        Dim thr As New Thread(AddressOf salva1)
        thr.Name = "SALVA"
        thr.Start()
    End Sub

    Private Sub MenuItem22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem22.Click
        ' The page setup chosen here stays on PrintDocument1, so its margins become the
        ' MarginBounds used in PrintDocument1_PrintPage.
        Dim Pagina As New PageSetupDialog
        Pagina.Document = PrintDocument1
        Pagina.ShowDialog()
    End Sub

    ''' <summary>
    ''' stampa1 waits for the SMS list, which comes back on the form's thread, so it runs on its own.
    ''' </summary>
    Private Sub MenuItem23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem23.Click
        ' The preview thread is named ANTEPRIMA.
        Dim thr As New Thread(AddressOf stampa1)
        thr.Name = "ANTEPRIMA"
        thr.Start()
    End Sub

    ''' <summary>
    ''' Prints the report that Print Preview or Save last built in Loggato.
    ''' </summary>
    Private Sub MenuItem24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem24.Click
        ' Mono's preview leaves its own preview controller on the document: printing goes to the printer again.
        PrintDocument1.PrintController = New System.Drawing.Printing.StandardPrintController
        ' Nothing is printed unless the print dialog returns OK.
        If PrintDialog1.ShowDialog() = DialogResult.OK Then PrintDocument1.Print()
    End Sub

    ''' <summary>
    ''' The page shows the report in Loggato, its lines one under the other.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' The whole report is drawn in one call from the top-left margin corner, in a fixed-pitch
        ' font so columns line up. HasMorePages is never set, so each print is a single page.
        e.Graphics.DrawString(Loggato.Text, New Font("Courier New", 10), Brushes.Black, e.MarginBounds.Left, e.MarginBounds.Top)
    End Sub

    Private Sub MenuItem26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem26.Click
        ' Closing the form raises Form1_Closed.
        Me.Close()
    End Sub

    Private Sub MenuItem28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem28.Click
        ' Shows the form's caption in a box titled with this menu item's own text.
        MessageBox.Show(Me.Text, MenuItem28.Text)
    End Sub

    Private Sub MenuItem30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem30.Click
        ' Form4 opens modally, so this form waits until it is closed.
        Form4.ShowDialog()
    End Sub

    ''' <summary>
    ''' Enter sends the line just typed to the phone; its answer comes back into Terminal with Timer1.
    ''' </summary>
    Private Sub Terminal_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Terminal.KeyPress
        ' KeyPress fires before the Enter is inserted, so the typed line doesn't yet end with a
        ' newline. e.Handled is not set, so the newline still goes into Terminal afterwards.
        If e.KeyChar = Chr(Keys.Enter) Then
            ' Sends the text after the last line feed. With "OK" & vbCrLf & "AT+CSQ", InStrRev
            ' finds the LF at 4 and Mid starts at 5, which sends "AT+CSQ". With no LF, InStrRev
            ' returns 0 and the whole text is sent.
            RS232.Output = Mid(Terminal.Text, InStrRev(Terminal.Text, vbLf) + 1) & vbCrLf
        End If
    End Sub
    ''' <summary>
    ''' The system password takes digits and backspace; a letter shows the tip the P-fields show.
    ''' </summary>
    Private Sub PS1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles PS1.KeyPress
        ' Any other character is dropped, including punctuation and control keys such as Ctrl+V.
        ' Only letters also show a balloon.
        If Not Char.IsDigit(e.KeyChar) And e.KeyChar <> Chr(Keys.Back) Then
            e.Handled = True
        End If
        If Char.IsLetter(e.KeyChar) Then
            BallonTip.ShowEditTip(PS1, Msg.GetString("Msg18"), Msg.GetString("Msg19") & vbCrLf & Msg.GetString("Msg21"), BallonTip.BallonTipIcons.Critical)
        End If
    End Sub

    ''' <summary>
    ''' The SMS number takes digits, a + at its start, and backspace.
    ''' </summary>
    Private Sub Numero_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Numero.KeyPress
        ' The empty branch lets a "+" through only as the first character and only once. For
        ' example, "+39" can be typed, but a "+" after "3" is dropped.
        If e.KeyChar = "+" And Numero.SelectionStart = 0 And InStr(Numero.Text, "+") = 0 Then
        ElseIf Not Char.IsDigit(e.KeyChar) And e.KeyChar <> Chr(Keys.Back) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Caratteri counts the text as it is once this key is in (160 at most) or the deletion done.
    ''' </summary>
    Private Sub Messaggio_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Messaggio.KeyPress
        If e.KeyChar = Chr(Keys.Back) Then
            ' Backspace with a selection removes the whole selection; without one it removes one
            ' character, unless the caret is at 0. For example, 10 characters with the caret at 5
            ' give 9, and with the caret at 0 they stay 10.
            Caratteri.Text = Messaggio.TextLength - IIf(Messaggio.SelectionLength > 0, Messaggio.SelectionLength, IIf(Messaggio.SelectionStart > 0, 1, 0))
        ElseIf Not Char.IsControl(e.KeyChar) Then
            ' A printable key replaces any selection and adds one character, capped at MaxLength.
            ' With 160 typed, MaxLength 160 and nothing selected, min(161, 160) keeps the count at
            ' 160.
            Caratteri.Text = Math.Min(Messaggio.TextLength - Messaggio.SelectionLength + 1, Messaggio.MaxLength)
        End If
    End Sub

    ''' <summary>
    ''' Accept: the number typed in CSCA becomes the phone's SMS centre, and servizi shows it in Centro.
    ''' </summary>
    Private Sub CSButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CSButton.Click
        ' An empty box does nothing, so no AT+CSCA with an empty number is sent.
        If CSCA.TextLength = 0 Then Exit Sub
        ' The number is wrapped in Chr(34) quotes, so "+123" becomes AT+CSCA="+123". servizi
        ' starts only after this write, so its reply comes after the change.
        RS232.Output = "AT+CSCA=" & Chr(34) & CSCA.Text & Chr(34) & vbCrLf
        Dim thr As New Thread(AddressOf servizi)
        thr.Name = "CENTRO SMS"
        thr.Start()
    End Sub

    ''' <summary>
    ''' A message picked in the list is loaded to be modified: Save replaces message n, Cancel goes
    ''' back to a new message.
    ''' </summary>
    Private Sub ListView2_ItemActivate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView2.ItemActivate
        ' Sub-item 1 holds the number and sub-item 2 the text. ItemActivate fires on a selected
        ' item, so SelectedItems(0) exists.
        Numero.Text = ListView2.SelectedItems(0).SubItems(1).Text
        Messaggio.Text = ListView2.SelectedItems(0).SubItems(2).Text
        Caratteri.Text = Messaggio.TextLength
        ' The item's own text is the message position and becomes Posizione's index by implicit
        ' conversion. Item "3" selects index 3, so a later Save sends AT+CMGD=3 before the new
        ' text; text that isn't a whole number throws here.
        Posizione.SelectedIndex = ListView2.SelectedItems(0).Text
        Button2.Text = "Modify"
        Reset.Enabled = True
    End Sub
End Class
