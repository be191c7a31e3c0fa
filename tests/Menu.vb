Imports System.Drawing

Public Class Menu

    ' Phone data and a phonebook row, then the report that stampa1 or salva1 builds.
    Private Shared Sub Dati(ByVal b As Banco)
        b.Connetti()
        ' Model index 0 with password 2468 and inputs P1..P6 all set to 1; Salva_Mod then writes
        ' the phonebook, and the wait counts its two rows.
        b.Su(Sub()
                 b.Form.ComboBox1.SelectedIndex = 0
                 b.Form.PS1.Text = "2468"
                 For Each Campo As TextBox In {b.Form.P1, b.Form.P2, b.Form.P3, b.Form.P4, b.Form.P5, b.Form.P6}
                     Campo.Text = "1"
                 Next
                 b.Form.Salva_Mod.PerformClick()
             End Sub)
        b.Attendi(Function() b.Form.ListView1.Items.Count = 2, "the phonebook rows")
    End Sub

    <Fact>
    Public Sub Porta_e_velocita_scelte_sono_quelle_aperte()
        ' Banco starts with Com:=3; the asserts expect the third port entry and only the 38400
        ' speed ticked before connecting, and CREG shows both once connected.
        Using b As New Banco(Com:=3)
            b.Su(Sub()
                     b.Form.MenuItem6.PerformClick()
                     b.Form.MenuItem18.PerformClick()
                 End Sub)
            Assert.Equal({False, False, True, False}, b.Leggi(Function() b.Form.MenuItem2.MenuItems.Cast(Of MenuItem).Select(Function(v) v.Checked).ToArray()))
            Assert.Equal({"38400"}, b.Leggi(Function() b.Form.MenuItem3.MenuItems.Cast(Of MenuItem).Where(Function(v) v.Checked).Select(Function(v) v.Text).ToArray()))
            b.Connetti()
            Assert.Equal("COM3 38400.n.8.1", b.Leggi(Function() b.Form.CREG.Text))
            ' The open line's port and speed can't change.
            b.Su(Sub() b.Form.MenuItem2.PerformClick())
            Assert.False(b.Leggi(Function() b.Form.MenuItem2.MenuItems.Cast(Of MenuItem).Any(Function(v) v.Enabled)))
        End Using
    End Sub

    <Fact>
    Public Sub Anteprima_mostra_il_rapporto_ogni_volta()
        Using b As New Banco()
            Dati(b)
            ' The preview control and its rendered pages are private fields, reached through
            ' b.Campo; Disegnata yields the first cached page, or Nothing while none exists.
            Dim Controllo As PrintPreviewControl = b.Campo("print_preview", b.Form.PrintPreviewDialog1)
            Dim Disegnata As Func(Of Image) = Function() CType(b.Campo("image_cache", Controllo), Image())?(0)
            Dim Ultima As Image = Nothing
            ' The preview is opened twice because the report must be drawn again on each opening,
            ' not only the first time.
            For Volta As Integer = 1 To 2
                b.Su(Sub() b.Form.MenuItem23.PerformClick())
                b.Attendi(Function() b.Form.PrintPreviewDialog1.Visible, "the print preview")
                ' The page the dialog itself drew on screen this time, from PrintPage, and it is not blank.
                b.Attendi(Function() Disegnata() IsNot Nothing AndAlso Disegnata() IsNot Ultima, "a page drawn in the preview, time " & Volta)
                Ultima = Disegnata()
                ' The page is copied into a new Bitmap inside Leggi, and the pixel scan then works
                ' on that copy.
                Dim Pagina As Bitmap = b.Leggi(Function() New Bitmap(Ultima))
                Dim Scuri As Integer = 0
                For x As Integer = 0 To Pagina.Width - 1
                    For y As Integer = 0 To Pagina.Height - 1
                        ' A pixel counts as dark when its brightness is below 0.9; more than 50
                        ' dark pixels means the page has content, so a blank page fails.
                        If Pagina.GetPixel(x, y).GetBrightness() < 0.9 Then Scuri += 1
                    Next
                Next
                Assert.True(Scuri > 50, "a blank page, time " & Volta)
                b.Su(Sub() b.Form.PrintPreviewDialog1.Close(), b.Form.PrintPreviewDialog1)
                b.Attendi(Function() Not b.Form.PrintPreviewDialog1.Visible, "the preview closed")
            Next
            ' Building the report also writes the firmware line and the password line after Msg62
            ' into Loggato.
            Assert.Contains("Firmware   = REVISION 01.00", b.Leggi(Function() b.Form.Loggato.Text))
            Assert.Contains(Banco.Testo("Msg62") & "2468", b.Leggi(Function() b.Form.Loggato.Text))
        End Using
    End Sub

    <Fact>
    Public Sub Stampa_manda_il_rapporto_alla_stampante()
        ' Printing is detected as a new file in the PDF folder under the user profile; Prima holds
        ' that folder's file count beforehand, or 0 if the folder doesn't exist yet.
        Dim Cartella As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Dim Prima As Integer = If(IO.Directory.Exists(Cartella), IO.Directory.GetFiles(Cartella).Length, 0)
        Using b As New Banco()
            Dati(b)
            b.Su(Sub() b.Form.MenuItem23.PerformClick())
            b.Attendi(Function() b.Form.PrintPreviewDialog1.Visible, "the print preview")
            b.Su(Sub() b.Form.PrintPreviewDialog1.Close(), b.Form.PrintPreviewDialog1)
            ' The click shows PrintDialog modally, so it is posted with BeginInvoke instead of run
            ' through b.Su; b.Dialogo then finds the dialog's form so its private accept button
            ' can be pressed.
            b.Form.BeginInvoke(New MethodInvoker(Sub() b.Form.MenuItem24.PerformClick()))
            Dim Dialogo As Form = b.Dialogo(b.Form.PrintDialog1)
            b.Su(Sub() CType(b.Campo("accept_button", b.Form.PrintDialog1), Button).PerformClick(), Dialogo)
            b.Attendi(Function() IO.Directory.Exists(Cartella) AndAlso IO.Directory.GetFiles(Cartella).Length > Prima, "a PDF from the PDF printer")
        End Using
    End Sub

    <Fact>
    Public Sub Salva_scrive_il_rapporto_nel_file()
        ' The "N" format gives a GUID as 32 hex digits without hyphens, so each run saves to its
        ' own temporary file.
        Dim File As String = IO.Path.Combine(IO.Path.GetTempPath(), "rapporto" & Guid.NewGuid().ToString("N") & ".txt")
        Using b As New Banco()
            Dati(b)
            b.Su(Sub() b.Form.MenuItem10.PerformClick())
            Dim Dialogo As Form = b.Dialogo(b.Form.SaveFileDialog1)
            b.Su(Sub()
                     ' The path is typed into the dialog's private file-name box and confirmed
                     ' with its private save button, both reached through b.Campo.
                     CType(b.Campo("fileNameComboBox", b.Form.SaveFileDialog1), ComboBox).Text = File
                     CType(b.Campo("openSaveButton", b.Form.SaveFileDialog1), Button).PerformClick()
                 End Sub, Dialogo)
            ' And evaluates both sides, so the file must exist and the dialog must be gone.
            b.Attendi(Function() IO.File.Exists(File) And Not Dialogo.Visible, "the saved report")
        End Using
        Dim Rapporto As String = IO.File.ReadAllText(File)
        ' The file is deleted before the asserts run, so a failing assert leaves nothing behind in
        ' the temp folder.
        IO.File.Delete(File)
        ' The saved report carries the phone's name and IMEI, the password set in Dati after
        ' Msg62, and the input values after Msg63.
        Assert.Contains(Banco.Testo("Msg59") & " = TELEFONO", Rapporto)
        Assert.Contains("Cod. IMEI  = 350000000000001", Rapporto)
        Assert.Contains(Banco.Testo("Msg62") & "2468", Rapporto)
        Assert.Contains(Banco.Testo("Msg63") & "11111111", Rapporto)
    End Sub

    <Fact>
    Public Sub Terminale_manda_il_comando_e_mostra_la_risposta()
        Using b As New Banco()
            b.Connetti()
            ' Form4 is read from the main form through b.Campo before it is shown.
            Dim Form4 As Progetto1.Form4 = b.Campo("Form4")
            ' MenuItem30 shows Form4 as a dialog, so the click is posted and its IAsyncResult
            ' kept; the wait below needs IsCompleted, meaning the posted click has returned after
            ' the dialog closed.
            Dim Terminale As IAsyncResult = b.Form.BeginInvoke(New MethodInvoker(Sub() b.Form.MenuItem30.PerformClick()))
            b.Attendi(Function() Form4.Visible, "the terminal")
            b.Su(Sub() Form4.Terminal.AppendText("AT+CGSN"))
            ' AT+CGSN, the standard AT command for the IMEI, is typed into Terminal and sent with
            ' Enter (Chr(13)); Digita must report the key accepted.
            Assert.True(b.Digita(Form4.Terminal, Chr(13)))
            b.Attendi(Function() Form4.Terminal.Text.Contains("350000000000001"), "the phone's answer in Terminal")
            ' Its Close button ends the dialog, and the main window answers again: File -> Exit.
            b.Su(Sub() Form4.Button1.PerformClick(), Form4)
            b.Attendi(Function() Terminale.IsCompleted And Not Form4.Visible, "the terminal closed")
            b.Su(Sub() b.Form.MenuItem26.PerformClick())
            ' Exit must leave b.Chiuso true.
            Assert.True(b.Chiuso)
        End Using
    End Sub

    <Fact>
    Public Sub Informazioni_nomina_programma_e_versione()
        Using b As New Banco(SenzaTelefono:=True)
            ' The About box also blocks its click, so it is posted with BeginInvoke and then found
            ' among Application.OpenForms by its title.
            b.Form.BeginInvoke(New MethodInvoker(Sub() b.Form.MenuItem28.PerformClick()))
            b.Attendi(Function() Application.OpenForms.Cast(Of Form).Any(Function(f) f.Text = "About"), "the About box")
            Dim Informazioni As Form = b.Leggi(Function() Application.OpenForms.Cast(Of Form).First(Function(f) f.Text = "About"))
            ' Its private message text, read through b.Campo, must equal the main window's title.
            Assert.Equal(b.Leggi(Function() b.Form.Text), b.Campo("msgbox_text", Informazioni))
            b.Su(Sub() Informazioni.Close())
            b.Attendi(Function() Not Application.OpenForms.Cast(Of Form).Any(Function(f) f.Text = "About"), "the About box closed")
        End Using
    End Sub

    <Fact>
    Public Sub Esci_chiude_il_programma()
        Using b As New Banco(SenzaTelefono:=True)
            b.Su(Sub() b.Form.MenuItem26.PerformClick())
            Assert.True(b.Chiuso)
        End Using
    End Sub
End Class
