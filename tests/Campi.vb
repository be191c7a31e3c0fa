''' <summary>
''' Drives the main form's fields and checks what it accepts and shows. It covers which keys the
''' password and number boxes let through, and how the Caratteri counter follows keys typed into
''' Messaggio. It also checks that a new SMS centre typed in CSCA comes back in Centro, and that
''' activating a stored SMS loads it for editing. The editing test first stores two messages with
''' Sms.Scrivi, then raises the list's item activation through reflection.
''' </summary>
Public Class Campi

    <Fact>
    Public Sub Tasti_di_password_numero_e_testo()
        Using b As New Banco(SenzaTelefono:=True)
            ' Password: digits and backspace.
            Assert.False(b.Digita(b.Form.PS1, "a"c))
            Assert.False(b.Digita(b.Form.PS1, "-"c))
            Assert.True(b.Digita(b.Form.PS1, "7"c))
            Assert.True(b.Digita(b.Form.PS1, Chr(8)))
            ' Number: a + only at its start, digits, backspace.
            Assert.True(b.Digita(b.Form.Numero, "+"c))
            b.Su(Sub()
                     b.Form.Numero.Text = "+39"
                     b.Form.Numero.SelectionStart = 3
                 End Sub)
            Assert.False(b.Digita(b.Form.Numero, "+"c))
            Assert.False(b.Digita(b.Form.Numero, "x"c))
            Assert.True(b.Digita(b.Form.Numero, "5"c))
            Assert.True(b.Digita(b.Form.Numero, Chr(8)))
            ' Text: Caratteri counts what the key adds or deletes.
            b.Su(Sub()
                     b.Form.Messaggio.Text = "Allarme"
                     b.Form.Messaggio.SelectionStart = 7
                 End Sub)
            ' The expected counts fit the seven-character "Allarme" with each key applied to it:
            ' 7+1 = 8 for "!", 7−1 = 6 for backspace, and 7−3 = 4 for backspace over the three
            ' selected characters.
            b.Digita(b.Form.Messaggio, "!"c)
            Assert.Equal("8", b.Leggi(Function() b.Form.Caratteri.Text))
            b.Digita(b.Form.Messaggio, Chr(8))
            Assert.Equal("6", b.Leggi(Function() b.Form.Caratteri.Text))
            b.Su(Sub() b.Form.Messaggio.Select(0, 3))
            b.Digita(b.Form.Messaggio, Chr(8))
            Assert.Equal("4", b.Leggi(Function() b.Form.Caratteri.Text))
            ' At 160 characters a further key leaves the counter at 160.
            b.Su(Sub() b.Form.Messaggio.Text = New String("x"c, 160))
            b.Digita(b.Form.Messaggio, "y"c)
            Assert.Equal("160", b.Leggi(Function() b.Form.Caratteri.Text))
        End Using
    End Sub

    <Fact>
    Public Sub Centro_SMS_cambiato_nel_telefono()
        Using b As New Banco()
            b.Connetti()
            b.Su(Sub()
                     b.Form.CSCA.Text = "+393471234567"
                     b.Form.CSButton.PerformClick()
                 End Sub)
            b.Attendi(Function() b.Form.Centro.Text = "+393471234567", "the new centre in Centro")
            ' CSCA is emptied once the new centre is shown in Centro.
            Assert.Equal("", b.Leggi(Function() b.Form.CSCA.Text))
        End Using
    End Sub

    <Fact>
    Public Sub Modifica_SMS_n()
        Using b As New Banco()
            b.Connetti()
            Sms.Scrivi(b, "3331112222", "Ingresso 1")
            Sms.Scrivi(b, "3334445555", "Ingresso 2")
            ' Scegli selects row n, then calls ListView's protected OnItemActivate through
            ' reflection so the form reacts as to a user activating the row.
            Dim Scegli As Action(Of Integer) = Sub(n) b.Su(Sub()
                                                                  b.Form.ListView2.Items(n).Selected = True
                                                                  GetType(ListView).GetMethod("OnItemActivate", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(b.Form.ListView2, {EventArgs.Empty})
                                                              End Sub)
            Scegli(1)
            ' The row at index 1 is shown as "n°2", and Caratteri holds 10, the length of
            ' "Ingresso 2".
            Assert.Equal({"3334445555", "Ingresso 2", "Modify SMS n°2", "10"}, b.Leggi(Function() {b.Form.Numero.Text, b.Form.Messaggio.Text, b.Form.Posizione.Text, b.Form.Caratteri.Text}))
            Assert.True(b.Leggi(Function() b.Form.Reset.Enabled))
            ' Cancel goes back to a new message.
            b.Su(Sub() b.Form.Reset.PerformClick())
            Assert.Equal({"Next SMS", "Save"}, b.Leggi(Function() {b.Form.Posizione.Text, b.Form.Button2.Text}))
            ' Saving an edited row changes row 1's text in place; the list still has two rows
            ' afterwards, with none added.
            Scegli(0)
            b.Su(Sub()
                     b.Form.Messaggio.Text = "Ingresso 1 aperto"
                     b.Form.Button2.PerformClick()
                 End Sub)
            b.Attendi(Function() b.Form.GroupBox6.Enabled, "the SMS list")
            Assert.Equal({"1 Ingresso 1 aperto", "2 Ingresso 2"}, b.Leggi(Function() b.Form.ListView2.Items.Cast(Of ListViewItem).Select(Function(v) v.Text & " " & v.SubItems(2).Text).ToArray()))
        End Using
    End Sub
End Class
