' Stand-in for the phone, the EL35.005 board's GSM module: it answers AT commands on 127.0.0.1, the
' TCP end of the serial line that the AxMSComm stand-in opens, from a SIM held in memory.
' Telefono <port> [<pin> [<puk>]]: with a PIN the SIM asks for it (the PUK is 12345678 if not given).
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

''' <summary>
''' Serves one TCP client at a time, reading AT command lines and answering from SIM state held in
''' module fields: the PIN state, the phonebook, 50 SMS slots and the number that a pending AT+CMGW
''' will store under. Servi collects each line, echoes it and passes it to Esegui. Esegui turns to
''' Sblocca for codes, and after AT+CMGW, Memorizza stores the text once Ctrl-Z ends it. The state
''' outlives a connection, so a client that reconnects finds the SIM as it left it.
''' </summary>
Module Telefono
    Private ReadOnly Codifica As Encoding = Encoding.GetEncoding(28591)
    Private ReadOnly Fine As String = vbCrLf
    Private Eco As Boolean = True
    Private Pin, Puk As String
    Private Stato As String = "READY"
    Private Errori As Integer
    Private Centro As String = "+390000000000"
    Private ReadOnly Rubrica As New SortedDictionary(Of Integer, String())
    Private ReadOnly Sms(50)() As String
    Private Destinatario As String

    Sub Main(ByVal args() As String)
        Dim Ascolto As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        If args.Length > 1 Then
            Pin = args(1)
            Stato = "SIM PIN"
        End If
        Puk = If(args.Length > 2, args(2), "12345678")
        Ascolto.Start()
        Console.WriteLine("Telefono: 127.0.0.1:" & args(0) & ", " & Stato)
        Do
            Using Cliente As TcpClient = Ascolto.AcceptTcpClient()
                Try
                    Servi(Cliente.GetStream())
                Catch ex As System.IO.IOException
                End Try
            End Using
        Loop
    End Sub

    ' Reads command lines ending in CR; after AT+CMGW, the text up to Ctrl-Z.
    Private Sub Servi(ByVal Linea As NetworkStream)
        Dim Riga As New StringBuilder
        Dim Byte1 As Integer = Linea.ReadByte()
        Do While Byte1 >= 0
            Dim c As Char = ChrW(Byte1)
            If Destinatario IsNot Nothing Then
                If c = ChrW(26) Then
                    Scrivi(Linea, Memorizza(Riga.ToString()))
                    Riga.Clear()
                ElseIf c = ChrW(27) Then
                    Destinatario = Nothing
                    Riga.Clear()
                ElseIf Not (c = vbLf AndAlso Riga.Length = 0) Then
                    Riga.Append(c)
                End If
            ElseIf c = vbCr Then
                Console.WriteLine(Riga.ToString())
                If Eco Then Scrivi(Linea, Riga.ToString() & Fine)
                Scrivi(Linea, Esegui(Riga.ToString().Trim()))
                Riga.Clear()
            ElseIf c <> vbLf Then
                Riga.Append(c)
            End If
            Byte1 = Linea.ReadByte()
        Loop
    End Sub

    Private Sub Scrivi(ByVal Linea As NetworkStream, ByVal Testo As String)
        Dim Dati() As Byte = Codifica.GetBytes(Testo)
        Linea.Write(Dati, 0, Dati.Length)
    End Sub

    ' The final result, after the answer lines if there are any.
    Private Function Risposta(ByVal Esito As String, ByVal ParamArray Righe() As String) As String
        If Righe.Length = 0 Then Return Fine & Esito & Fine
        Return Fine & String.Join(Fine, Righe) & Fine & Fine & Esito & Fine
    End Function

    ' The parameters after "=", without their quotes.
    Private Function Parametri(ByVal Comando As String) As String()
        Dim Campi() As String = Comando.Substring(Comando.IndexOf("="c) + 1).Split(","c)
        For i As Integer = 0 To Campi.Length - 1
            Campi(i) = Campi(i).Trim().Trim(""""c)
        Next
        Return Campi
    End Function

    Private Function Esegui(ByVal Comando As String) As String
        Dim U As String = Comando.ToUpperInvariant()
        Dim P() As String = Parametri(Comando)
        Dim Indice As Integer
        ' AT+CMGF=0 is answered OK but changes nothing here, so messages always stay in text form.
        ' On a GSM 07.05 device it selects PDU mode, where AT+CMGW and AT+CMGL take and give hex
        ' PDUs.
        If U = "AT" Or U = "AT+CMGF=1" Or U = "AT+CMGF=0" Then Return Risposta("OK")
        If U = "ATE0" Or U = "ATE1" Then
            Eco = U = "ATE1"
            Return Risposta("OK")
        End If
        If U = "AT+CGMI" Then Return Risposta("OK", "TELEFONO")
        If U = "AT+CGMR" Then Return Risposta("OK", "REVISION 01.00")
        If U = "AT+CGSN" Then Return Risposta("OK", "350000000000001")
        If U = "AT+CSQ" Then Return Risposta("OK", "+CSQ: 20,99")
        If U = "AT+COPS?" Then Return Risposta("OK", "+COPS: 0,0,""RETE GSM""")
        If U = "AT+CREG?" Then Return Risposta("OK", "+CREG: 0,1")
        If U = "AT+CPIN?" Then Return Risposta("OK", "+CPIN: " & Stato)
        If U.StartsWith("AT+CPIN=") Then Return Sblocca(P)
        ' Here AT+CLCK only checks the PIN and answers, ignoring its mode. Under 3GPP 27.007, mode
        ' 0 or 1 also turns the SIM's PIN request off or on, which this stub never does.
        If U.StartsWith("AT+CLCK=""SC"",") Then Return Risposta(If(P.Length = 3 AndAlso P(2) = Pin, "OK", "ERROR"))
        ' Without its code the SIM answers nothing else.
        If Stato <> "READY" Then Return Risposta("ERROR")

        If U = "AT+CSCA?" Then Return Risposta("OK", "+CSCA: """ & Centro & """," & If(Centro.StartsWith("+"), "145", "129"))
        If U.StartsWith("AT+CSCA=") Then
            Centro = P(0)
            Return Risposta("OK")
        End If
        If U = "AT^SPBD=""SM""" Then
            Rubrica.Clear()
            Return Risposta("OK")
        End If
        If U.StartsWith("AT+CPBW=") AndAlso Integer.TryParse(P(0), Indice) AndAlso Indice >= 1 AndAlso Indice <= 250 Then
            If P.Length = 1 Then
                Rubrica.Remove(Indice)
            ElseIf P.Length = 4 Then
                Rubrica(Indice) = New String() {P(1), P(2), P(3)}
            Else
                Return Risposta("ERROR")
            End If
            Return Risposta("OK")
        End If
        If U.StartsWith("AT+CPBR=") Then
            Dim Da As Integer = CInt(P(0))
            Dim A As Integer = If(P.Length > 1, CInt(P(1)), Da)
            Dim Voci As New List(Of String)
            For Each Voce In Rubrica
                If Voce.Key >= Da And Voce.Key <= A Then
                    Voci.Add("+CPBR: " & Voce.Key & ",""" & Voce.Value(0) & """," & Voce.Value(1) & ",""" & Voce.Value(2) & """")
                End If
            Next
            Return Risposta("OK", Voci.ToArray())
        End If
        If U.StartsWith("AT+CMGW=") AndAlso P(0) <> "" Then
            Destinatario = P(0)
            Return Fine & "> "
        End If
        If U = "AT+CMGL=""ALL""" Then
            Dim Voci As New List(Of String)
            For i As Integer = 1 To 50
                If Sms(i) IsNot Nothing Then
                    Voci.Add("+CMGL: " & i & ",""STO UNSENT"",""" & Sms(i)(0) & """,,")
                    Voci.Add(Sms(i)(1))
                End If
            Next
            Return Risposta("OK", Voci.ToArray())
        End If
        If U.StartsWith("AT+CMGD=") AndAlso Integer.TryParse(P(0), Indice) AndAlso Indice >= 1 AndAlso Indice <= 50 Then
            Sms(Indice) = Nothing
            Return Risposta("OK")
        End If
        Return Risposta("ERROR")
    End Function

    ' AT+CPIN=<pin>, or AT+CPIN=<puk>,<new pin>; three wrong PINs block the SIM until its PUK.
    Private Function Sblocca(ByVal P() As String) As String
        If Stato = "SIM PIN" And P.Length = 1 Then
            If P(0) = Pin Then
                Stato = "READY"
                Errori = 0
                Return Risposta("OK")
            End If
            Errori += 1
            If Errori >= 3 Then Stato = "SIM PUK"
        ElseIf Stato = "SIM PUK" And P.Length = 2 AndAlso P(0) = Puk Then
            Pin = P(1)
            Stato = "READY"
            Errori = 0
            Return Risposta("OK")
        End If
        Return Risposta("ERROR")
    End Function

    ' The text goes into the lowest free slot of the 50.
    Private Function Memorizza(ByVal Testo As String) As String
        Dim Numero As String = Destinatario
        Destinatario = Nothing
        For i As Integer = 1 To 50
            If Sms(i) Is Nothing Then
                Sms(i) = New String() {Numero, Testo}
                Return Risposta("OK", "+CMGW: " & i)
            End If
        Next
        Return Risposta("ERROR")
    End Function
End Module
