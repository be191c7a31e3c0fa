Imports System.Threading

Public Class Collegamento

    <Fact>
    Public Sub Avvio_apre_la_finestra_principale()
        Using b As New Banco(SenzaTelefono:=True)
            Assert.Equal("CELSOFT5 Version 1.0.0", b.Leggi(Function() b.Form.Text))
            Assert.Equal({"Settings", "Signalling SMS"}, b.Leggi(Function() {b.Form.TabPage1.Text, b.Form.TabPage2.Text}))
            ' Before any connection these groups are all disabled; Or evaluates every operand, so
            ' any enabled group fails the assert.
            Assert.False(b.Leggi(Function() b.Form.GroupBox1.Enabled Or b.Form.GroupBox2.Enabled Or b.Form.GroupBox5.Enabled))
            Assert.Equal(5, b.Leggi(Function() b.Form.MenuPrincipale.MenuItems.Count))
        End Using
    End Sub

    <Fact>
    Public Sub Connetti_mostra_i_dati_del_telefono()
        Using b As New Banco()
            b.Connetti()
            ' Once connected, CREG shows the port with its line settings, and the phone's details
            ' fill Gest, COPS, Info, Status3 and Centro.
            Assert.Equal("COM1 9600.n.8.1", b.Leggi(Function() b.Form.CREG.Text))
            Assert.Equal("RETE GSM", b.Leggi(Function() b.Form.Gest.Text))
            Assert.Equal("RETE GSM", b.Leggi(Function() b.Form.COPS.Text))
            Assert.Equal("IMEI 350000000000001", b.Leggi(Function() b.Form.Info.Text))
            Assert.Equal("TELEFONO REVISION 01.00", b.Leggi(Function() b.Form.Status3.Text))
            Assert.Equal("+390000000000", b.Leggi(Function() b.Form.Centro.Text))
            Assert.True(b.Leggi(Function() b.Form.GroupBox1.Enabled And b.Form.GroupBox2.Enabled And b.Form.GroupBox3.Enabled And b.Form.GroupBox5.Enabled And b.Form.MenuItem30.Enabled))
            ' While connected Connetti is disabled, so connecting twice isn't possible, whereas
            ' the groups and MenuItem30 are enabled.
            Assert.False(b.Leggi(Function() b.Form.Connetti.Enabled))
        End Using
    End Sub

    <Fact>
    Public Sub Porta_senza_telefono_mostra_Msg2()
        Using b As New Banco(SenzaTelefono:=True)
            b.Su(Sub() b.Form.Connetti.PerformClick())
            ' With no phone answering, Status2 shows Msg2 and CREG stays empty; Connetti stays
            ' enabled so another attempt can be made.
            Assert.Equal(Banco.Testo("Msg2"), b.Leggi(Function() b.Form.Status2.Text))
            Assert.True(b.Leggi(Function() b.Form.Connetti.Enabled))
            Assert.Equal("", b.Leggi(Function() b.Form.CREG.Text))
        End Using
    End Sub

    <Fact>
    Public Sub Pin_errato_poi_giusto()
        Using b As New Banco(Pin:="1234")
            ' With a PIN set, connecting stops at Form2; every read or click on that dialog passes
            ' Form2 as the second argument to Su and Leggi.
            Dim Form2 As Progetto1.Form2 = b.ConnettiConPin()
            ' On the first attempt only the PIN can be entered, so PUK is disabled.
            Assert.False(b.Leggi(Function() Form2.PUK.Enabled, Form2))
            ' A short PIN is not sent: the button stays ready and the SIM still waits.
            b.Su(Sub() Form2.PIN.Text = "12", Form2)
            b.Su(Sub() Form2.Button1.PerformClick(), Form2)
            ' A refused short PIN changes nothing on screen, so there is nothing to wait for; a
            ' fixed pause comes before checking that the button is enabled and info still empty.
            Thread.Sleep(1500)
            Assert.True(b.Leggi(Function() Form2.Button1.Enabled, Form2))
            Assert.Equal("", b.Leggi(Function() Form2.info.Text, Form2))
            b.Su(Sub() Form2.PIN.Text = "9999", Form2)
            b.Su(Sub() Form2.Button1.PerformClick(), Form2)
            ' A wrong PIN shows Msg43 and enables the button again for another try, while the
            ' correct one below shows Msg42.
            b.Attendi(Function() Form2.info.Text = Banco.Testo("Msg43") And Form2.Button1.Enabled, "Msg43, then the button again")
            b.Su(Sub() Form2.PIN.Text = "1234", Form2)
            b.Su(Sub() Form2.Button1.PerformClick(), Form2)
            b.Attendi(Function() Form2.info.Text = Banco.Testo("Msg42"), "Msg42")
            b.Su(Sub() Form2.Button2.PerformClick(), Form2)
            b.AttendiConnessione()
            Assert.Equal("RETE GSM", b.Leggi(Function() b.Form.Gest.Text))
        End Using
    End Sub

    <Fact>
    Public Sub Tre_PIN_errati_poi_PUK()
        Using b As New Banco(Pin:="1234")
            Dim Form2 As Progetto1.Form2 = b.ConnettiConPin()
            For t As Integer = 1 To 3
                b.Su(Sub()
                         ' info is cleared before each try so the wait below sees this try's
                         ' Msg43, not the one left by the previous try.
                         Form2.info.Text = ""
                         Form2.PIN.Text = "0000"
                         Form2.Button1.PerformClick()
                     End Sub, Form2)
                b.Attendi(Function() Form2.info.Text = Banco.Testo("Msg43") And Form2.Button1.Enabled, "Msg43")
            Next
            ' Closed with the SIM still locked, the connection ends and can be tried again.
            b.Su(Sub() Form2.Button2.PerformClick(), Form2)
            ' After Form2 is closed with the SIM still locked, Connetti comes back enabled and
            ' Status2 shows Msg1.
            b.Attendi(Function() b.Form.Connetti.Enabled, "Connect enabled again")
            Assert.Equal(Banco.Testo("Msg1"), b.Leggi(Function() b.Form.Status2.Text))
            b.Su(Sub() b.Form.Connetti.PerformClick())
            b.Attendi(Function() Form2.Visible, "Form2 again")
            ' After three wrong PINs the reopened Form2 enables PUK, and the PUK is sent together
            ' with the new PIN "5678".
            Assert.True(b.Leggi(Function() Form2.PUK.Enabled, Form2))
            b.Su(Sub()
                     Form2.PUK.Text = "12345678"
                     Form2.PIN.Text = "5678"
                     Form2.Button1.PerformClick()
                 End Sub, Form2)
            b.Attendi(Function() Form2.info.Text = Banco.Testo("Msg42"), "Msg42")
            b.Su(Sub() Form2.Button2.PerformClick(), Form2)
            b.AttendiConnessione()
        End Using
    End Sub
End Class
