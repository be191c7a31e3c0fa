Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports System.IO


Partial Public Class Form1
    Inherits System.Windows.Forms.Form


#Region " Viene definita l'oggetto Form2 e balloontip"



#End Region

#Region " Risorse dei messaggi "
#End Region

#Region " Versione Firmware,cod. produttore e cod. IMEI"

    '================================================================================================
    '                     Variabili che contengono firmware, cod. IMEI e Produttore
    '================================================================================================

    ''' <summary>
    ''' Runs on the CONNESSIONE thread once the port is open: checks that the phone answers, gets the
    ''' PIN or PUK through Form2 when the SIM asks for it, reads the phone's data, then loads the
    ''' phonebook and the SMS list.
    ''' </summary>
    Private Sub apriporta()
        Dim Operatore As String
        Avanzamento(Msg.GetString("Msg3"))
        ' Form2 resta aperto finché l'utente non lo chiude; poi la SIM deve essere pronta.
        If InStr(Comando("AT+CPIN?"), "SIM PIN") <> 0 Or InStr(Me.Data.Text, "SIM PUK") <> 0 Then
            Me.Form2.PUK.Enabled = InStr(Me.Data.Text, "SIM PUK") <> 0
            Me.Form2.ShowDialog()
            ' Come in servizi, si lascia arrivare la risposta ad AT+CLCK, mandato da PINPUK.
            System.Threading.Thread.Sleep(500)
        End If
        ' Senza risposta, o con la SIM ancora bloccata, la porta viene chiusa.
        If InStr(Comando("AT+CPIN?"), "READY") = 0 Then
            Me.RS232.PortOpen = False
            Me.Status2.Text = Msg.GetString("Msg1")
            Me.CREG.Clear()
            Me.Connetti.Enabled = True
            Exit Sub
        End If

        Avanzamento(Msg.GetString("Msg4"))
        Comando("AT+CMGF=1")
        Me.Produttore = Valore("AT+CGMI")
        Me.Firmware = Valore("AT+CGMR")
        Me.IMEI = Valore("AT+CGSN")
        Me.Segnale = Split(Valore("AT+CSQ"), ",")(0)
        ' +COPS: 0,0,"<gestore>"
        Operatore = Valore("AT+COPS?")
        Me.Gestore = Replace(Mid(Operatore, InStr(Operatore, Chr(34)) + 1), Chr(34), "")
        Me.Gest.Text = Me.Gestore
        Me.COPS.Text = Me.Gestore
        Me.Info.Text = "IMEI " & Me.IMEI
        Me.Status2.Text = Msg.GetString("Msg6") & Me.Segnale
        Me.Status3.Text = Me.Produttore & " " & Me.Firmware

        Me.GroupBox1.Enabled = True
        Me.GroupBox2.Enabled = True
        Me.GroupBox5.Enabled = True
        Me.MenuItem30.Enabled = True
        servizi()
        Ricarica_Rubrica()
        ListaSMS()
        Avanzamento(Msg.GetString("Msg5"))
    End Sub

    ''' <summary>
    ''' Sends one command and waits, at most 5 s, for OK or ERROR; returns what the phone answered.
    ''' </summary>
    Private Function Comando(ByVal Testo As String) As String
        Me.Data.Clear()
        Me.RS232.Output = (Testo & vbCrLf)
        For t As Integer = 1 To 50
            System.Threading.Thread.Sleep(100)
            If InStr(Me.Data.Text, "OK" & vbCrLf) <> 0 Or InStr(Me.Data.Text, "ERROR") <> 0 Then Exit For
        Next
        Return Me.Data.Text
    End Function

    ''' <summary>
    ''' The value the phone gives for a command: its first answer line, without the "+XXX: " head.
    ''' </summary>
    Private Function Valore(ByVal Testo As String) As String
        For Each Riga As String In Split(Comando(Testo), vbCrLf)
            If Riga = "ERROR" Or Riga = "OK" Then Exit For
            If Riga <> "" And Not Riga.ToUpper.StartsWith("AT") Then
                If Riga.StartsWith("+") Then Riga = Mid(Riga, InStr(Riga, ":") + 1).Trim
                Return Riga
            End If
        Next
        Return ""
    End Function

#End Region

#Region " Invio multiplo di SMS "

    ''' <summary>
    ''' Writes one message to phone memory with AT+CMGW, using Numero as the recipient and Messaggio
    ''' as the body, then refreshes the list through ListaSMS.
    ''' </summary>
    Private Sub Invia_SMS()

        ' The bar gets one step more at each send, 51 steps the first time, at 10 ms a step, before
        ' the 600 ms pause.
        Passi = Passi + 1
        Me.ProgressBar2.Maximum = Passi
        For i As Integer = 1 To Passi
            Me.ProgressBar2.Value = i
            System.Threading.Thread.Sleep(10)
        Next

        Me.ProgressBar2.Value = 0
        System.Threading.Thread.Sleep(600)

        ' Mettiamo un controllo per evitare che si possano inviare sms vuoti
        If Me.Messaggio.TextLength <> 0 Then
            Me.RS232.Output = ("AT+CMGW=" & Me.Numero.Text & vbCrLf)
            ' The second wait gives the device time to answer the AT+CMGW line before the body is
            ' written.
            System.Threading.Thread.Sleep(1000)
            ' Chr(26) is Ctrl-Z, which ends the message body in text mode. Without it the device
            ' keeps waiting for more text.
            Me.RS232.Output = (Me.Messaggio.Text & Chr(26))
            ' Datalog is written on the form's thread: scrolling it from this one can freeze Mono's X11 driver.
            Me.Invoke(New Action(Of String)(AddressOf Me.Datalog.AppendText), "OK!" & vbCrLf)
        End If
        ' The list is read again even when the text was emptied meanwhile: it enables GroupBox6 again.
        Me.Invoke(New Action(Of String)(AddressOf Me.Datalog.AppendText), Msg.GetString("Msg22"))
        ListaSMS()
    End Sub

#End Region

#Region " Cancellazione multipla di SMS "

    ''' <summary>
    ''' Sends AT+CMGD for indices 1 to 51 in turn, 500 ms apart, so a full pass takes about 25.5 s.
    ''' It stops at the first reply containing ERROR.
    ''' </summary>
    Private Sub Cancella_SMS()

        ' quando si cancella un sms l'indice lo richiamo tramite AT+CMGD=1 dove 1 è l'indice.
        Me.ProgressBar2.Maximum = 51
        For i As Integer = 1 To 51
            Me.ProgressBar2.Value = i
            Me.RS232.Output = ("AT+CMGD=" & i & vbCrLf)
            System.Threading.Thread.Sleep(500)
            ' Data is not cleared inside the loop, so this check sees every reply received since
            ' Data was last cleared, not only the reply to the current index.
            If InStr(Me.Data.Text, "ERROR") = 0 Then
            Else
                ' After an ERROR the bar is run quickly up to 51 at 10 ms a step, so it always
                ' ends full before it is reset to 0.
                For x As Integer = i To 51
                    Me.ProgressBar2.Value = x
                    System.Threading.Thread.Sleep(10)
                Next
                Exit For
            End If
        Next

        ' The groups and menu items enabled below are not disabled in this method; the caller is
        ' expected to have disabled them before starting.
        Me.ProgressBar2.Value = 0

        ' Una volta cancellati gli sms si riattivano le barre degli strumenti.
        Me.GroupBox6.Enabled = True
        Me.MenuItem30.Enabled = True

        Me.GroupBox3.Enabled = True
        Me.GroupBox2.Enabled = True
        Me.MenuItem10.Enabled = True
        Me.MenuItem23.Enabled = True
        Me.MenuItem24.Enabled = True

        Me.Invoke(New Action(Of String)(AddressOf Me.Datalog.AppendText), "OK!" & vbCrLf)
        ListaSMS()
    End Sub

#End Region

#Region " Visualizza numero centro SMS "

    ''' <summary>
    ''' Queries the message centre number with AT+CSCA? and empties CSCA, ready for the answer to be
    ''' shown there.
    ''' </summary>
    Private Sub servizi()

        System.Threading.Thread.Sleep(500)
        ' Data is cleared before the query, so whatever it holds afterwards starts with the reply
        ' to this command.
        Me.Data.Clear()
        Me.RS232.Output = ("AT+CSCA?" & vbCrLf)
        Me.GroupBox3.Enabled = True
        Me.CSCA.Clear()

    End Sub

#End Region

#Region " Immissione codice PIN "

    ''' <summary>
    ''' Sends the PIN, or the PUK together with a new PIN, from Form2. On OK it turns off the SIM
    ''' PIN request; on ERROR it shows Msg43.
    ''' </summary>
    Private Sub PINPUK()

        ' A PIN shorter than 4 characters is never sent; a balloon tip on the PIN box is shown
        ' instead.
        If Me.Form2.PIN.TextLength >= 4 Then

            Me.Form2.Button1.Enabled = False
            ' Button1 stays disabled during the exchange, which prevents a second command from
            ' being sent while the first is still waiting.
            Me.Form2.Timer1.Enabled = True
            ' Controllo se è richiesto il PUK
            If Me.Form2.PUK.Enabled = True Then
                Me.Data.Clear()
                ' With PUK enabled the command takes the form AT+CPIN=<PUK>,<new PIN>. The text in
                ' PIN becomes the new code.
                Me.RS232.Output = ("AT+CPIN=" & Me.Form2.PUK.Text & "," & Me.Form2.PIN.Text & vbCrLf)
                ' Polls Data once a second. The loop has no timeout or count limit; it ends only
                ' when OK followed by CR LF, or ERROR, appears in Data.
                Do
                    System.Threading.Thread.Sleep(1000)
                    ' Matching OK together with its CR LF avoids matching the letters OK when they
                    ' appear inside other text.
                    If InStr(Me.Data.Text, "OK" & vbCrLf) = 0 Then
                    Else
                        ' Il PIN non sarà richiesto per sbloccare il telefono.
                        Me.RS232.Output = ("AT+CLCK=" & Chr(34) & "SC" & Chr(34) & ",0," & Chr(34) & Me.Form2.PIN.Text & Chr(34) & vbCrLf)
                        Me.Form2.info.Text = Msg.GetString("Msg42")
                        Exit Sub
                    End If

                Loop Until InStr(Me.Data.Text, "ERROR") <> 0
                Me.Form2.i = 199
                Me.Form2.info.Text = Msg.GetString("Msg43")
                Exit Sub
            Else
                Me.Data.Clear()
                ' Without a PUK, only the PIN is sent. The reply handling below is the same as in
                ' the PUK branch.
                Me.RS232.Output = ("AT+CPIN=" & Me.Form2.PIN.Text & vbCrLf)
                Do
                    System.Threading.Thread.Sleep(1000)
                    If InStr(Me.Data.Text, "OK" & vbCrLf) = 0 Then
                    Else
                        ' Il PIN non sarà richiesto per sbloccare il telefono.
                        Me.RS232.Output = ("AT+CLCK=" & Chr(34) & "SC" & Chr(34) & ",0," & Chr(34) & Me.Form2.PIN.Text & Chr(34) & vbCrLf)
                        Me.Form2.info.Text = Msg.GetString("Msg42")
                        Exit Sub
                    End If
                Loop Until InStr(Me.Data.Text, "ERROR") <> 0
                Me.Form2.i = 199
                Me.Form2.info.Text = Msg.GetString("Msg43")
                Exit Sub
            End If
        Else
            ' Reached only when the PIN has fewer than 4 characters. Nothing is sent to the device
            ' in this case.
            Progetto1.BallonTip.ShowEditTip(Me.Form2.PIN, Msg.GetString("Msg44"), Msg.GetString("Msg45"), Progetto1.BallonTip.BallonTipIcons.Exclamation)
            Exit Sub
        End If
    End Sub

#End Region

#Region " Stampa"

    ''' <summary>
    ''' Builds the device report in Loggato, reloads the message list with AT+CMGL, waits for the
    ''' reload to finish, then opens the print preview.
    ''' </summary>
    Private Sub stampa1()
        Dim Password As String
        Dim Ingressi As String
        Dim Espansione1 As String
        Dim Espansione2 As String
        ' Any exception ends the method without a message, and no preview is shown.
        Try
            ' Only item counts from 0 to 4 are handled. With five or more items no branch runs,
            ' the four values stay Nothing, and & turns them into empty text.
            If Me.ListView1.Items.Count = 0 Then
                Password = ("")
                Ingressi = ("")
                Espansione1 = ("")
                Espansione2 = ("")
            ElseIf Me.ListView1.Items.Count = 1 Then
                ' SubItems(1) requires each item in ListView1 to have at least two columns.
                Password = Me.ListView1.Items(0).SubItems(1).Text
                Ingressi = ("")
                Espansione1 = ("")
                Espansione2 = ("")
            ElseIf Me.ListView1.Items.Count = 2 Then
                Password = Me.ListView1.Items(0).SubItems(1).Text
                Ingressi = Me.ListView1.Items(1).SubItems(1).Text
                Espansione1 = ("")
                Espansione2 = ("")
            ElseIf Me.ListView1.Items.Count = 3 Then
                Password = Me.ListView1.Items(0).SubItems(1).Text
                Ingressi = Me.ListView1.Items(1).SubItems(1).Text
                Espansione1 = Me.ListView1.Items(2).SubItems(1).Text
                Espansione2 = ("")
            ElseIf Me.ListView1.Items.Count = 4 Then
                Password = Me.ListView1.Items(0).SubItems(1).Text
                Ingressi = Me.ListView1.Items(1).SubItems(1).Text
                Espansione1 = Me.ListView1.Items(2).SubItems(1).Text
                Espansione2 = Me.ListView1.Items(3).SubItems(1).Text
            End If

            Me.Loggato.Clear()
            Me.Loggato.AppendText("*******************************************************" & vbCrLf)
            Me.Loggato.AppendText(Msg.GetString("Msg60") & Now() & vbCrLf)
            Me.Loggato.AppendText(Msg.GetString("Msg61") & vbCrLf)
            Me.Loggato.AppendText("*******************************************************" & vbCrLf)
            Me.Loggato.AppendText(Msg.GetString("Msg59") & " = " & Me.Produttore & vbCrLf)
            Me.Loggato.AppendText("Firmware   = " & Me.Firmware & vbCrLf)
            Me.Loggato.AppendText("Cod. IMEI  = " & Me.IMEI & vbCrLf)
            Me.Loggato.AppendText("*******************************************************" & vbCrLf)
            Me.Loggato.AppendText(Msg.GetString("Msg62") & Password & vbCrLf)
            Me.Loggato.AppendText("---------------------------------------------" & vbCrLf)
            Me.Loggato.AppendText(Msg.GetString("Msg63") & Ingressi & vbCrLf)
            Me.Loggato.AppendText("---------------------------------------------" & vbCrLf)
            Me.Loggato.AppendText(Msg.GetString("Msg64") & Espansione1 & vbCrLf)
            Me.Loggato.AppendText(Msg.GetString("Msg65") & Espansione2 & vbCrLf)
            Me.Loggato.AppendText("---------------------------------------------" & vbCrLf)
            Me.Loggato.AppendText("*******************************************************" & vbCrLf)
            Me.Loggato.AppendText(Msg.GetString("Msg66") & vbCrLf & vbCrLf)
            Me.Data.Clear()

            ' The storage selection is reset before listing, so the report always reflects the
            ' memory at index 0.
            Me.Posizione.SelectedIndex = 0 ' Memoria [SM]

            Me.GroupBox6.Enabled = False ' Disattiviamo i controlli del gruppo SMS, li riattiveremo in seguito.

            Me.Data.Clear() ' in particolare azzeriamo la txt char che è centrale nella elaborazione SMS
            Me.ListView2.Items.Clear()
            ' The ALL filter returns read, unread, sent and unsent messages together.
            Me.RS232.Output = ("AT+CMGL=" & Chr(34) & "ALL" & Chr(34) & vbCrLf) ' Condizione ALL, come richiesto dal protocollo.
            Me.Invoke(New Action(Of String)(AddressOf Me.Datalog.AppendText), Msg.GetString("Msg22"))

' Busy wait, 100 ms per pass. It only ends once GroupBox6 is enabled again by whatever processes
' the listing; nothing here limits how long it waits.
attesa:
            ' Qui resta in attesa, fin quando non è completo il ciclo, e GroupBox6 viene riabilitato.
            System.Threading.Thread.Sleep(100)
            If Me.GroupBox6.Enabled = True Then
            Else
                GoTo attesa
            End If

            ' The preview opens only after the wait above has ended, on the form's thread: under Mono a
            ' dialog shown from this thread draws no page the second time.
            Me.PrintPreviewDialog1.Document = PrintDocument1
            Me.Invoke(New Func(Of DialogResult)(AddressOf Me.PrintPreviewDialog1.ShowDialog))

        Catch ex As Exception
            Me.Invoke(New Action(Of String)(AddressOf Me.Datalog.AppendText), ex.Message & vbCrLf)
        End Try
    End Sub

#End Region

#Region " Salva"

    ''' <summary>
    ''' Builds the same report as stampa1 and reloads the message list the same way, then writes
    ''' Loggato to a text file chosen by the user.
    ''' </summary>
    Private Sub salva1()

        Dim Password As String
        Dim Ingressi As String
        Dim Espansione1 As String
        Dim Espansione2 As String
        Dim StreamWriter As StreamWriter
        Dim pathLog As String
        Try
            If Me.ListView1.Items.Count = 0 Then
                Password = ("")
                Ingressi = ("")
                Espansione1 = ("")
                Espansione2 = ("")
            ElseIf Me.ListView1.Items.Count = 1 Then
                Password = Me.ListView1.Items(0).SubItems(1).Text
                Ingressi = ("")
                Espansione1 = ("")
                Espansione2 = ("")
            ElseIf Me.ListView1.Items.Count = 2 Then
                Password = Me.ListView1.Items(0).SubItems(1).Text
                Ingressi = Me.ListView1.Items(1).SubItems(1).Text
                Espansione1 = ("")
                Espansione2 = ("")
            ElseIf Me.ListView1.Items.Count = 3 Then
                Password = Me.ListView1.Items(0).SubItems(1).Text
                Ingressi = Me.ListView1.Items(1).SubItems(1).Text
                Espansione1 = Me.ListView1.Items(2).SubItems(1).Text
                Espansione2 = ("")
            ElseIf Me.ListView1.Items.Count = 4 Then
                Password = Me.ListView1.Items(0).SubItems(1).Text
                Ingressi = Me.ListView1.Items(1).SubItems(1).Text
                Espansione1 = Me.ListView1.Items(2).SubItems(1).Text
                Espansione2 = Me.ListView1.Items(3).SubItems(1).Text
            End If

            Me.Loggato.Clear()
            Me.Loggato.AppendText("*******************************************************" & vbCrLf)
            Me.Loggato.AppendText(Msg.GetString("Msg60") & Now() & vbCrLf)
            Me.Loggato.AppendText(Msg.GetString("Msg61") & vbCrLf)
            Me.Loggato.AppendText("*******************************************************" & vbCrLf)
            Me.Loggato.AppendText(Msg.GetString("Msg59") & " = " & Me.Produttore & vbCrLf)
            Me.Loggato.AppendText("Firmware   = " & Me.Firmware & vbCrLf)
            Me.Loggato.AppendText("Cod. IMEI  = " & Me.IMEI & vbCrLf)
            Me.Loggato.AppendText("*******************************************************" & vbCrLf)
            Me.Loggato.AppendText(Msg.GetString("Msg62") & Password & vbCrLf)
            Me.Loggato.AppendText("---------------------------------------------" & vbCrLf)
            Me.Loggato.AppendText(Msg.GetString("Msg63") & Ingressi & vbCrLf)
            Me.Loggato.AppendText("---------------------------------------------" & vbCrLf)
            Me.Loggato.AppendText(Msg.GetString("Msg64") & Espansione1 & vbCrLf)
            Me.Loggato.AppendText(Msg.GetString("Msg65") & Espansione2 & vbCrLf)
            Me.Loggato.AppendText("---------------------------------------------" & vbCrLf)
            Me.Loggato.AppendText("*******************************************************" & vbCrLf)
            Me.Loggato.AppendText(Msg.GetString("Msg66") & vbCrLf & vbCrLf)

            Me.Posizione.SelectedIndex = 0 ' Memoria [SM]

            Me.GroupBox6.Enabled = False ' Disattiviamo i controlli del gruppo SMS, li riattiveremo in seguito.

            Me.Data.Clear() ' in particolare azzeriamo la txt char che è centrale nella elaborazione SMS
            Me.ListView2.Items.Clear()
            Me.RS232.Output = ("AT+CMGL=" & Chr(34) & "ALL" & Chr(34) & vbCrLf) ' Condizione ALL, come richiesto dal protocollo.
            Me.Invoke(New Action(Of String)(AddressOf Me.Datalog.AppendText), Msg.GetString("Msg22"))

attesa:
            ' Qui resta in attesa, fin quando non è completo il ciclo, e GroupBox6 viene riabilitato.
            System.Threading.Thread.Sleep(100)
            If Me.GroupBox6.Enabled = True Then
            Else
                GoTo attesa
            End If

            ' Il dialog ci permetterà di scegliere la directory dove salvare il file.
            With Me.SaveFileDialog1

                ' pathLog has not been assigned yet at this point, so the dialog opens without a
                ' suggested file name.
                .FileName = pathLog
                .DefaultExt = "txt"
                ' With OverwritePrompt off, choosing an existing file replaces its contents
                ' without asking.
                .OverwritePrompt = False
                .CreatePrompt = False
                .Filter = "File di testo (*.txt)|*.txt|Tutti i file (*.*)|*.*"

                ' Mostriamo la finestra di dialogo
                If (.ShowDialog() = DialogResult.OK) Then
                    ' Il salvataggio avviene in seguito all'apertura di un file con il permesso 
                    ' di scrittura. Se il file in realta' non esiste viene creato automaticamente.

                    pathLog = .FileName
                    ' This StreamWriter constructor creates the file or overwrites an existing
                    ' one. It does not append.
                    StreamWriter = New StreamWriter(pathLog)
                    StreamWriter.Write(Me.Loggato.Text)
                    StreamWriter.Close()

                End If
            End With

        Catch ex As Exception
            Me.Invoke(New Action(Of String)(AddressOf Me.Datalog.AppendText), ex.Message & vbCrLf)
        End Try

    End Sub

#End Region

    ' Il controllo del keypress avviene come segue:
#Region " Keypress "


#Region " ===== G E S T I O N E     T E X T B O X     P 1 ===== "
    ''' <summary>
    ''' Each field in P1 to P12 accepts only the digits 0 and 1. Other digits and all other
    ''' characters are rejected. Letters also show a balloon tip.
    ''' </summary>
    Private Sub P1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles P1.KeyPress
        ' Limitiamo l'input dei dati nella TextBox esclusivamente ai numeri e al tasto BackSpace (codice 8).
        If Not Char.IsNumber(e.KeyChar) Then
            e.Handled = True
        End If
        ' Attendiamo l'immissione di un numero
        If Char.IsNumber(e.KeyChar) Then
            ' In P1 an accepted 0 or 1 does not move focus; P1 is the end of the first row.
            If e.KeyChar = "1" Then
                e.Handled = False
            ElseIf e.KeyChar = "0" Then
                e.Handled = False
            Else
                e.Handled = True
            End If

        End If
        If Char.IsControl(e.KeyChar) Then
            ' Backspace is let through and moves focus one field up the row. The full chain is P1
            ' to P2 and onward to P12.
            If e.KeyChar = Chr(Keys.Back) Then
                e.Handled = False
                Me.P2.Focus()
            End If
        End If
        If Char.IsLetter(e.KeyChar) Then
            Progetto1.BallonTip.ShowEditTip(Me.P1, Msg.GetString("Msg18"), Msg.GetString("Msg19") & vbCrLf & Msg.GetString("Msg21"), Progetto1.BallonTip.BallonTipIcons.Critical)
        End If
    End Sub
#End Region

#Region " ===== G E S T I O N E     T E X T B O X     P 2 ===== "
    ''' <summary>
    ''' An accepted 0 or 1 moves focus down one field, from P2 to P1. Together with the backspace
    ''' handling, each row is typed from its highest field towards its lowest.
    ''' </summary>
    Private Sub P2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles P2.KeyPress
        ' Limitiamo l'input dei dati nella TextBox esclusivamente ai numeri e al tasto BackSpace (codice 8).
        If Not Char.IsNumber(e.KeyChar) Then
            e.Handled = True
        End If
        ' Attendiamo l'immissione di un numero
        If Char.IsNumber(e.KeyChar) Then
            If e.KeyChar = "1" Then
                e.Handled = False
                Me.P1.Focus()
            ElseIf e.KeyChar = "0" Then
                e.Handled = False
                Me.P1.Focus()
            Else
                e.Handled = True
            End If
        End If
        If Char.IsControl(e.KeyChar) Then
            If e.KeyChar = Chr(Keys.Back) Then
                e.Handled = False
                Me.P3.Focus()
            End If
        End If
        If Char.IsLetter(e.KeyChar) Then
            Progetto1.BallonTip.ShowEditTip(Me.P2, Msg.GetString("Msg18"), Msg.GetString("Msg19") & vbCrLf & Msg.GetString("Msg21"), Progetto1.BallonTip.BallonTipIcons.Critical)
        End If

    End Sub
#End Region

#Region " ===== G E S T I O N E     T E X T B O X     P 3 ===== "
    Private Sub P3_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles P3.KeyPress
        ' Limitiamo l'input dei dati nella TextBox esclusivamente ai numeri e al tasto BackSpace (codice 8).
        If Not Char.IsNumber(e.KeyChar) Then
            e.Handled = True
        End If
        ' Attendiamo l'immissione di un numero
        If Char.IsNumber(e.KeyChar) Then
            If e.KeyChar = "1" Then
                e.Handled = False
                Me.P2.Focus()
            ElseIf e.KeyChar = "0" Then
                e.Handled = False
                Me.P2.Focus()
            Else
                e.Handled = True
            End If
        End If
        If Char.IsControl(e.KeyChar) Then
            If e.KeyChar = Chr(Keys.Back) Then
                e.Handled = False
                Me.P4.Focus()
            End If
        End If
        If Char.IsLetter(e.KeyChar) Then
            Progetto1.BallonTip.ShowEditTip(Me.P3, Msg.GetString("Msg18"), Msg.GetString("Msg19") & vbCrLf & Msg.GetString("Msg21"), Progetto1.BallonTip.BallonTipIcons.Critical)
        End If


    End Sub
#End Region

#Region " ===== G E S T I O N E     T E X T B O X     P 4 ===== "
    Private Sub P4_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles P4.KeyPress
        ' Limitiamo l'input dei dati nella TextBox esclusivamente ai numeri e al tasto BackSpace (codice 8).
        If Not Char.IsNumber(e.KeyChar) Then
            e.Handled = True
        End If
        ' Attendiamo l'immissione di un numero
        If Char.IsNumber(e.KeyChar) Then
            If e.KeyChar = "1" Then
                e.Handled = False
                Me.P3.Focus()
            ElseIf e.KeyChar = "0" Then
                e.Handled = False
                Me.P3.Focus()
            Else
                e.Handled = True
            End If
        End If
        If Char.IsControl(e.KeyChar) Then
            If e.KeyChar = Chr(Keys.Back) Then
                e.Handled = False
                Me.P5.Focus()
            End If
        End If
        If Char.IsLetter(e.KeyChar) Then
            Progetto1.BallonTip.ShowEditTip(Me.P4, Msg.GetString("Msg18"), Msg.GetString("Msg19") & vbCrLf & Msg.GetString("Msg21"), Progetto1.BallonTip.BallonTipIcons.Critical)
        End If
    End Sub
#End Region

#Region " ===== G E S T I O N E     T E X T B O X     P 5 ===== "
    Private Sub P5_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles P5.KeyPress
        ' Limitiamo l'input dei dati nella TextBox esclusivamente ai numeri e al tasto BackSpace (codice 8).
        If Not Char.IsNumber(e.KeyChar) Then
            e.Handled = True
        End If
        ' Attendiamo l'immissione di un numero
        If Char.IsNumber(e.KeyChar) Then
            If e.KeyChar = "1" Then
                e.Handled = False
                Me.P4.Focus()
            ElseIf e.KeyChar = "0" Then
                e.Handled = False
                Me.P4.Focus()
            Else
                e.Handled = True
            End If
        End If
        If Char.IsControl(e.KeyChar) Then
            If e.KeyChar = Chr(Keys.Back) Then
                e.Handled = False
                Me.P6.Focus()
            End If
        End If
        If Char.IsLetter(e.KeyChar) Then
            Progetto1.BallonTip.ShowEditTip(Me.P5, Msg.GetString("Msg18"), Msg.GetString("Msg19") & vbCrLf & Msg.GetString("Msg21"), Progetto1.BallonTip.BallonTipIcons.Critical)
        End If

    End Sub
#End Region

#Region " ===== G E S T I O N E     T E X T B O X     P 6 ===== "
    Private Sub P6_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles P6.KeyPress
        ' Limitiamo l'input dei dati nella TextBox esclusivamente ai numeri e al tasto BackSpace (codice 8).
        If Not Char.IsNumber(e.KeyChar) Then
            e.Handled = True
        End If
        ' Attendiamo l'immissione di un numero
        If Char.IsNumber(e.KeyChar) Then
            If e.KeyChar = "1" Then
                e.Handled = False
                Me.P5.Focus()
            ElseIf e.KeyChar = "0" Then
                e.Handled = False
                Me.P5.Focus()
            Else
                e.Handled = True
            End If
        End If
        ' Unlike the other fields, P6 lets every control character through and does not move focus
        ' on any of them.
        If Char.IsControl(e.KeyChar) Then
            e.Handled = False
        End If
        If Char.IsLetter(e.KeyChar) Then
            Progetto1.BallonTip.ShowEditTip(Me.P6, Msg.GetString("Msg18"), Msg.GetString("Msg19") & vbCrLf & Msg.GetString("Msg21"), Progetto1.BallonTip.BallonTipIcons.Critical)
        End If
    End Sub
#End Region

#Region " ===== G E S T I O N E     T E X T B O X     P 7 ===== "
    ''' <summary>
    ''' P7 mirrors P1 as the end of the second row: an accepted 0 or 1 does not move focus, and
    ''' backspace moves it to P8.
    ''' </summary>
    Private Sub P7_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles P7.KeyPress
        ' Limitiamo l'input dei dati nella TextBox esclusivamente ai numeri e al tasto BackSpace (codice 8).
        If Not Char.IsNumber(e.KeyChar) Then
            e.Handled = True
        End If
        ' Attendiamo l'immissione di un numero
        If Char.IsNumber(e.KeyChar) Then
            If e.KeyChar = "1" Then
                e.Handled = False
            ElseIf e.KeyChar = "0" Then
                e.Handled = False
            Else
                e.Handled = True
            End If
        End If
        If Char.IsControl(e.KeyChar) Then
            If e.KeyChar = Chr(Keys.Back) Then
                e.Handled = False
                Me.P8.Focus()
            End If
        End If
        If Char.IsLetter(e.KeyChar) Then
            Progetto1.BallonTip.ShowEditTip(Me.P7, Msg.GetString("Msg18"), Msg.GetString("Msg19") & vbCrLf & Msg.GetString("Msg21"), Progetto1.BallonTip.BallonTipIcons.Critical)
        End If
    End Sub
#End Region

#Region " ===== G E S T I O N E     T E X T B O X     P 8 ===== "
    Private Sub P8_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles P8.KeyPress
        ' Limitiamo l'input dei dati nella TextBox esclusivamente ai numeri e al tasto BackSpace (codice 8).
        If Not Char.IsNumber(e.KeyChar) Then
            e.Handled = True
        End If
        ' Attendiamo l'immissione di un numero
        If Char.IsNumber(e.KeyChar) Then
            If e.KeyChar = "1" Then
                e.Handled = False
                Me.P7.Focus()
            ElseIf e.KeyChar = "0" Then
                e.Handled = False
                Me.P7.Focus()
            Else
                e.Handled = True
            End If
        End If
        If Char.IsControl(e.KeyChar) Then
            If e.KeyChar = Chr(Keys.Back) Then
                e.Handled = False
                Me.P9.Focus()
            End If
        End If
        If Char.IsLetter(e.KeyChar) Then
            Progetto1.BallonTip.ShowEditTip(Me.P8, Msg.GetString("Msg18"), Msg.GetString("Msg19") & vbCrLf & Msg.GetString("Msg21"), Progetto1.BallonTip.BallonTipIcons.Critical)
        End If

    End Sub
#End Region

#Region " ===== G E S T I O N E     T E X T B O X     P 9 ===== "
    Private Sub P9_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles P9.KeyPress
        ' Limitiamo l'input dei dati nella TextBox esclusivamente ai numeri e al tasto BackSpace (codice 8).
        If Not Char.IsNumber(e.KeyChar) Then
            e.Handled = True
        End If
        ' Attendiamo l'immissione di un numero
        If Char.IsNumber(e.KeyChar) Then
            If e.KeyChar = "1" Then
                e.Handled = False
                Me.P8.Focus()
            ElseIf e.KeyChar = "0" Then
                e.Handled = False
                Me.P8.Focus()
            Else
                e.Handled = True
            End If
        End If
        If Char.IsControl(e.KeyChar) Then
            If e.KeyChar = Chr(Keys.Back) Then
                e.Handled = False
                Me.P10.Focus()
            End If
        End If
        If Char.IsLetter(e.KeyChar) Then
            Progetto1.BallonTip.ShowEditTip(Me.P9, Msg.GetString("Msg18"), Msg.GetString("Msg19") & vbCrLf & Msg.GetString("Msg21"), Progetto1.BallonTip.BallonTipIcons.Critical)
        End If
    End Sub
#End Region

#Region " ===== G E S T I O N E     T E X T B O X     P 1 0 ===== "
    Private Sub P10_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles P10.KeyPress
        ' Limitiamo l'input dei dati nella TextBox esclusivamente ai numeri e al tasto BackSpace (codice 8).
        If Not Char.IsNumber(e.KeyChar) Then
            e.Handled = True
        End If
        ' Attendiamo l'immissione di un numero
        If Char.IsNumber(e.KeyChar) Then
            If e.KeyChar = "1" Then
                e.Handled = False
                Me.P9.Focus()
            ElseIf e.KeyChar = "0" Then
                e.Handled = False
                Me.P9.Focus()
            Else
                e.Handled = True
            End If
        End If
        If Char.IsControl(e.KeyChar) Then
            If e.KeyChar = Chr(Keys.Back) Then
                e.Handled = False
                Me.P11.Focus()
            End If
        End If
        If Char.IsLetter(e.KeyChar) Then
            Progetto1.BallonTip.ShowEditTip(Me.P10, Msg.GetString("Msg18"), Msg.GetString("Msg19") & vbCrLf & Msg.GetString("Msg21"), Progetto1.BallonTip.BallonTipIcons.Critical)
        End If
    End Sub
#End Region

#Region " ===== G E S T I O N E     T E X T B O X     P 1 1 ===== "
    Private Sub P11_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles P11.KeyPress
        ' Limitiamo l'input dei dati nella TextBox esclusivamente ai numeri e al tasto BackSpace (codice 8).
        If Not Char.IsNumber(e.KeyChar) Then
            e.Handled = True
        End If
        ' Attendiamo l'immissione di un numero
        If Char.IsNumber(e.KeyChar) Then
            If e.KeyChar = "1" Then
                e.Handled = False
                Me.P10.Focus()
            ElseIf e.KeyChar = "0" Then
                e.Handled = False
                Me.P10.Focus()
            Else
                e.Handled = True
            End If
        End If
        If Char.IsControl(e.KeyChar) Then
            If e.KeyChar = Chr(Keys.Back) Then
                e.Handled = False
                Me.P12.Focus()
            End If
        End If
        If Char.IsLetter(e.KeyChar) Then
            Progetto1.BallonTip.ShowEditTip(Me.P11, Msg.GetString("Msg18"), Msg.GetString("Msg19") & vbCrLf & Msg.GetString("Msg21"), Progetto1.BallonTip.BallonTipIcons.Critical)
        End If

    End Sub
#End Region


#End Region

#Region "Components"

#End Region

#Region " Rubrica "

    ''' <summary>
    ''' Reads the setting's entries of the SIM phonebook into ListView1 (n°, Number, Name).
    ''' </summary>
    Private Sub Ricarica_Rubrica()
        Dim Campi() As String
        ' Come in servizi, si lascia arrivare la risposta al comando precedente.
        System.Threading.Thread.Sleep(500)
        For Each Riga As String In Split(Comando("AT+CPBR=1,4"), vbCrLf)
            ' +CPBR: <indice>,"<numero>",<tipo>,"<nome>"
            If Riga.StartsWith("+CPBR: ") Then
                Campi = Split(Mid(Riga, 8), ",")
                Me.ListView1.Items.Add(New ListViewItem(New String() {Campi(0), Campi(1).Trim(Chr(34)), Campi(3).Trim(Chr(34))}))
            End If
        Next
        Me.GroupBox2.Enabled = True
        Me.Invoke(New Action(Of String)(AddressOf Me.Datalog.AppendText), "OK!" & vbCrLf)
    End Sub

    ''' <summary>
    ''' Writes the setting into the SIM phonebook, one entry per row of fields as it reads on screen:
    ''' 1 the system password, 2 the local inputs, 3 and 4 the expansions that ComboBox1's model has.
    ''' </summary>
    Private Sub Salva_Rubrica()
        Comando("AT+CPBW=1," & Chr(34) & Me.PS1.Text & Chr(34) & ",129," & Chr(34) & "Password" & Chr(34))
        Comando("AT+CPBW=2," & Chr(34) & Me.X1.Text & Me.X2.Text & Me.P6.Text & Me.P5.Text & Me.P4.Text & Me.P3.Text & Me.P2.Text & Me.P1.Text & Chr(34) & ",129," & Chr(34) & "Inputs" & Chr(34))
        If Me.ComboBox1.SelectedIndex >= 1 Then
            Comando("AT+CPBW=3," & Chr(34) & Me.P14.Text & Me.P13.Text & Me.P12.Text & Me.P11.Text & Me.P10.Text & Me.P9.Text & Me.P8.Text & Me.P7.Text & Chr(34) & ",129," & Chr(34) & "Expansion 1" & Chr(34))
        End If
        If Me.ComboBox1.SelectedIndex = 2 Then
            Comando("AT+CPBW=4," & Chr(34) & Me.P22.Text & Me.P21.Text & Me.P20.Text & Me.P19.Text & Me.P18.Text & Me.P17.Text & Me.P16.Text & Me.P15.Text & Chr(34) & ",129," & Chr(34) & "Expansion 2" & Chr(34))
        End If
        Ricarica_Rubrica()
    End Sub

#End Region

#Region " Piedinatura gruppo SMS per il telefono handset. "

    ''' <summary>
    ''' Asks the phone for every SMS it holds, as stampa1 does; Timer1 turns the reply into ListView2
    ''' and enables GroupBox6 again.
    ''' </summary>
    Private Sub ListaSMS()
        ' Its callers are worker threads: the lists are reset on the form's thread, as Datalog is written.
        Me.Invoke(New MethodInvoker(Sub()
                                        Me.Posizione.SelectedIndex = 0
                                        Me.GroupBox6.Enabled = False
                                        Me.Data.Clear()
                                        Me.ListView2.Items.Clear()
                                    End Sub))
        Me.RS232.Output = ("AT+CMGL=" & Chr(34) & "ALL" & Chr(34) & vbCrLf)
    End Sub

    ''' <summary>
    ''' Moves what the phone sent into Data and into the terminal, then fills in the replies that no
    ''' thread waits for: +CSCA into Centro, and the +CMGL list into ListView2.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim Ricevuto, Testo As String
        Dim Lista As Integer
        Dim Campi(), Righe() As String
        If Me.RS232.PortOpen = False Then Exit Sub
        Ricevuto = Me.RS232.Input
        If Ricevuto = "" Then Exit Sub
        Me.Data.AppendText(Ricevuto)
        Me.Terminal.AppendText(Ricevuto)
        Testo = Me.Data.Text

        ' +CSCA: "<numero>",<tipo>
        If InStr(Testo, "+CSCA: ") <> 0 And InStr(Testo, "OK" & vbCrLf) <> 0 Then
            Me.Centro.Text = Split(Mid(Testo, InStr(Testo, "+CSCA: ")), Chr(34))(1)
        End If

        ' La lista è completa quando, dopo il comando AT+CMGL, arriva OK.
        Lista = InStr(Testo, "AT+CMGL")
        If Me.GroupBox6.Enabled = False And Lista <> 0 AndAlso InStr(Lista, Testo, vbLf & "OK" & vbCrLf) <> 0 Then
            Righe = Split(Testo, vbCrLf)
            For r As Integer = 0 To UBound(Righe) - 1
                ' +CMGL: <indice>,"<stato>","<numero>",, e nella riga dopo il testo
                If Righe(r).StartsWith("+CMGL: ") Then
                    Campi = Split(Mid(Righe(r), 8), ",")
                    Me.ListView2.Items.Add(New ListViewItem(New String() {Campi(0), Campi(2).Trim(Chr(34)), Righe(r + 1), Campi(1).Trim(Chr(34))}))
                End If
            Next
            Me.GroupBox6.Enabled = True
            Me.Datalog.AppendText("OK!" & vbCrLf)
        End If
    End Sub

#End Region

End Class
