''' <summary>
''' Stores signalling SMS in the phone from the SMS tab, then checks ListView2, whose rows Righe
''' flattens to their columns joined by "|". Scrivi is the shared step, also called from Campi: it
''' fills number and text, presses Save, sees GroupBox6 disabled and waits for it to come back. The
''' tests also cover refused empty input, a text emptied while the save waits, importing the list
''' from the phone, and deleting every message.
''' </summary>
Public Class Sms

    Private Shared Function Righe(ByVal b As Banco) As String()
        Return b.Leggi(Function() b.Form.ListView2.Items.Cast(Of ListViewItem).Select(Function(v) String.Join("|", v.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))).ToArray())
    End Function

    ' Signalling SMS tab: number, text, Save, until the list is back.
    Friend Shared Sub Scrivi(ByVal b As Banco, ByVal Numero As String, ByVal Testo As String)
        b.Su(Sub()
                 b.Form.TabControl1.SelectedIndex = 1
                 b.Form.Numero.Text = Numero
                 b.Form.Messaggio.Text = Testo
                 b.Form.Button2.PerformClick()
             End Sub)
        ' GroupBox6 disabled right after the click shows the save has started; without this check
        ' the wait below could pass before anything happened.
        Assert.False(b.Leggi(Function() b.Form.GroupBox6.Enabled))
        b.Attendi(Function() b.Form.GroupBox6.Enabled, "the SMS list")
    End Sub

    <Fact>
    Public Sub Nuovo_SMS_memorizzato_e_in_lista()
        Using b As New Banco()
            b.Connetti()
            Scrivi(b, "+391234567", "Allarme ingresso 1")
            Assert.Equal({"1|+391234567|Allarme ingresso 1|STO UNSENT"}, Righe(b))
            ' An empty number or text sends nothing.
            b.Su(Sub()
                     b.Form.Numero.Text = ""
                     b.Form.Button2.PerformClick()
                 End Sub)
            ' GroupBox6 still enabled right after the click means no save was started.
            Assert.True(b.Leggi(Function() b.Form.GroupBox6.Enabled))
            b.Su(Sub()
                     b.Form.Numero.Text = "+391234567"
                     b.Form.Messaggio.Text = ""
                     b.Form.Button2.PerformClick()
                 End Sub)
            Assert.True(b.Leggi(Function() b.Form.GroupBox6.Enabled))
            ' Text emptied while the send waits: no AT+CMGW goes out, so the phone is not left
            ' waiting for a body, and the list comes back.
            b.Su(Sub()
                     b.Form.Messaggio.Text = "Vuoto dopo"
                     b.Form.Button2.PerformClick()
                     ' The text is emptied inside the same b.Su as the click, before the save
                     ' reaches it.
                     b.Form.Messaggio.Text = ""
                 End Sub)
            b.Attendi(Function() b.Form.GroupBox6.Enabled, "the SMS list", 10)
            Scrivi(b, "+391234567", "Allarme ingresso 2")
            ' The next message takes position 2, so the emptied attempt stored nothing.
            Assert.Equal({"1|+391234567|Allarme ingresso 1|STO UNSENT", "2|+391234567|Allarme ingresso 2|STO UNSENT"}, Righe(b))
        End Using
    End Sub

    <Fact>
    Public Sub Importa_elenca_gli_SMS_del_telefono()
        Using b As New Banco()
            b.Connetti()
            Scrivi(b, "3331112222", "Ingresso 2")
            Scrivi(b, "3334445555", "Ingresso 3")
            b.Su(Sub()
                     ' The list is cleared on screen first, so the rows checked below can only
                     ' come from the import.
                     b.Form.ListView2.Items.Clear()
                     b.Form.Importa.PerformClick()
                 End Sub)
            b.Attendi(Function() b.Form.GroupBox6.Enabled, "the SMS list")
            Assert.Equal({"1|3331112222|Ingresso 2|STO UNSENT", "2|3334445555|Ingresso 3|STO UNSENT"}, Righe(b))
        End Using
    End Sub

    <Fact>
    Public Sub Cancella_tutti_gli_SMS()
        Using b As New Banco()
            b.Connetti()
            Scrivi(b, "3331112222", "Ingresso 2")
            b.Su(Sub() b.Form.CancellaSMS.PerformClick())
            ' Deleting is given the largest last argument to Attendi, and MenuItem30 must be
            ' enabled again as well as the list group.
            b.Attendi(Function() b.Form.GroupBox6.Enabled And b.Form.MenuItem30.Enabled, "the SMS deleted", 90)
            Assert.Empty(Righe(b))
            Assert.Contains(Banco.Testo("Msg30") & "OK!", b.Leggi(Function() b.Form.Datalog.Text))
        End Using
    End Sub
End Class
