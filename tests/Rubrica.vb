''' <summary>
''' Writes a one-expansion model into the SIM phonebook from the Settings fields, checks the rows
''' read back into ListView1, then erases them. Compila fills the fields, Voci reads each row as
''' position, value and kind, and a too-short password must write nothing.
''' </summary>
Public Class Rubrica

    Private Shared Function Voci(ByVal b As Banco) As String()
        Return b.Leggi(Function() b.Form.ListView1.Items.Cast(Of ListViewItem).Select(Function(v) v.Text & " " & v.SubItems(1).Text & " " & v.SubItems(2).Text).ToArray())
    End Function

    ' Model with one expansion: password, local inputs P1..P6 = 1,0,1,0,1,0 and P7..P14 = 1,0,...,0.
    Private Shared Sub Compila(ByVal b As Banco, ByVal Password As String)
        b.Su(Sub()
                 b.Form.ComboBox1.SelectedIndex = 1
                 b.Form.PS1.Text = Password
                 Dim Campi() As TextBox = {b.Form.P1, b.Form.P2, b.Form.P3, b.Form.P4, b.Form.P5, b.Form.P6, b.Form.P7, b.Form.P8, b.Form.P9, b.Form.P10, b.Form.P11, b.Form.P12, b.Form.P13, b.Form.P14}
                 For i As Integer = 0 To 13
                     ' Below 6, (i + 1) Mod 2 alternates: i = 0 gives 1, i = 1 gives 0, and so on
                     ' up to i = 5, which gives 0; P7 (i = 6) gets 1 and P8..P14 get 0.
                     Campi(i).Text = If(i < 6, CStr((i + 1) Mod 2), If(i = 6, "1", "0"))
                 Next
             End Sub)
    End Sub

    <Fact>
    Public Sub Salva_scrive_le_righe_nella_rubrica_della_SIM()
        Using b As New Banco()
            b.Connetti()
            ' A password of 3 digits writes nothing.
            Compila(b, "123")
            b.Su(Sub() b.Form.Salva_Mod.PerformClick())
            ' A refused save shows nothing to wait for, so a fixed pause comes before checking
            ' that Datalog has no Msg25.
            Threading.Thread.Sleep(1500)
            Assert.DoesNotContain(Banco.Testo("Msg25"), b.Leggi(Function() b.Form.Datalog.Text))
            Compila(b, "1234")
            b.Su(Sub() b.Form.Salva_Mod.PerformClick())
            b.Attendi(Function() b.Form.ListView1.Items.Count = 3, "three phonebook rows")
            ' The rows come back in order: password, local inputs, then the expansion.
            Assert.Equal({"1 1234 Password", "2 11010101 Inputs", "3 00000001 Expansion 1"}, Voci(b))
        End Using
    End Sub

    <Fact>
    Public Sub Cancella_svuota_la_rubrica()
        Using b As New Banco()
            b.Connetti()
            Compila(b, "4321")
            b.Su(Sub() b.Form.Salva_Mod.PerformClick())
            b.Attendi(Function() b.Form.ListView1.Items.Count = 3, "three phonebook rows")
            b.Su(Sub() b.Form.Cancella.PerformClick())
            ' Right after the click the phonebook group is disabled; it is enabled again once the
            ' phonebook has been read back, now empty.
            Assert.False(b.Leggi(Function() b.Form.GroupBox2.Enabled))
            b.Attendi(Function() b.Form.GroupBox2.Enabled, "the phonebook read again")
            Assert.Empty(Voci(b))
        End Using
    End Sub
End Class
