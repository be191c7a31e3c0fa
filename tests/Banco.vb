Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Test bench: the phone stand-in on COM1's TCP port, and Form1 made by the program's own start code,
''' running on its own UI thread.
''' </summary>
Public Class Banco
    Implements IDisposable

    Public Shared ReadOnly Msg As New Resources.ResourceManager("Progetto1.Italiano", GetType(Progetto1.Form1).Assembly)
    Public Form As Progetto1.Form1
    Public ReadOnly Telefono As Process
    Private ReadOnly Ui As Thread

    Private Class Avvio
        Inherits Progetto1.My.MyApplication
        Function Crea() As Progetto1.Form1
            OnCreateMainForm()
            Return CType(MainForm, Progetto1.Form1)
        End Function
    End Class

    ' Pin: the SIM asks for it. Com: the port the phone is on. Senza telefono: nothing listens there.
    Sub New(Optional ByVal Pin As String = "", Optional ByVal Com As Integer = 1, Optional ByVal SenzaTelefono As Boolean = False)
        Dim Libera As New TcpListener(IPAddress.Loopback, 0)
        Libera.Start()
        Dim Porta As Integer = CType(Libera.LocalEndpoint, IPEndPoint).Port
        Libera.Stop()
        Environment.SetEnvironmentVariable("MSCOMM_BASEPORT", CStr(Porta - Com))
        If Not SenzaTelefono Then
            Dim Pronto As New ManualResetEvent(False)
            Telefono = New Process()
            Telefono.StartInfo = New ProcessStartInfo("mono", """" & IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Telefono.exe") & """ " & Porta & " " & Pin) With {.UseShellExecute = False, .RedirectStandardOutput = True}
            AddHandler Telefono.OutputDataReceived, Sub(s, e) Pronto.Set()
            Telefono.Start()
            Telefono.BeginOutputReadLine()
            Assert.True(Pronto.WaitOne(30000), "the phone stand-in did not start")
        End If
        Dim Aperto As New ManualResetEvent(False)
        Ui = New Thread(Sub()
                            Form = New Avvio().Crea()
                            AddHandler Form.Shown, Sub() Aperto.Set()
                            Application.Run(Form)
                        End Sub)
        Ui.SetApartmentState(ApartmentState.STA)
        Ui.IsBackground = True
        Ui.Start()
        Assert.True(Aperto.WaitOne(30000), "Form1 did not open")
    End Sub

    Public Shared Function Testo(ByVal Chiave As String) As String
        Return Msg.GetString(Chiave)
    End Function

    ' Runs on the thread of the form that owns Finestra (Form1 when not given). A window that does
    ' not answer within a minute fails the test.
    Public Sub Su(ByVal Azione As Action, Optional ByVal Finestra As Control = Nothing)
        Sulla(If(Finestra, Form), Azione)
    End Sub

    Public Function Leggi(Of T)(ByVal Funzione As Func(Of T), Optional ByVal Finestra As Control = Nothing) As T
        Return CType(Sulla(If(Finestra, Form), Funzione), T)
    End Function

    Private Function Sulla(ByVal Finestra As Control, ByVal Azione As [Delegate]) As Object
        Dim Chiamata As IAsyncResult = Finestra.BeginInvoke(Azione)
        Assert.True(Chiamata.AsyncWaitHandle.WaitOne(60000), "the window does not answer")
        Return Finestra.EndInvoke(Chiamata)
    End Function

    ' A private field of Form1 (such as Form2), or of another object (such as a dialog's form).
    Public Function Campo(ByVal Nome As String, Optional ByVal Oggetto As Object = Nothing) As Object
        Oggetto = If(Oggetto, Form)
        Dim Tipo As Type = Oggetto.GetType()
        Do While Tipo.GetField(Nome, BindingFlags.NonPublic Or BindingFlags.Instance) Is Nothing
            Tipo = Tipo.BaseType
        Loop
        Return Tipo.GetField(Nome, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Oggetto)
    End Function

    ' The window of a dialog that a menu item opened, once it shows.
    Public Function Dialogo(ByVal Finestra As CommonDialog) As Form
        Attendi(Function() Campo("form", Finestra) IsNot Nothing AndAlso CType(Campo("form", Finestra), Form).Visible, Finestra.GetType().Name)
        Return Campo("form", Finestra)
    End Function

    Public ReadOnly Property Chiuso As Boolean
        Get
            Return Ui.Join(10000)
        End Get
    End Property

    Public Sub Attendi(ByVal Condizione As Func(Of Boolean), ByVal Cosa As String, Optional ByVal Secondi As Integer = 60)
        Dim Limite As Date = Now.AddSeconds(Secondi)
        Do Until Leggi(Condizione)
            Assert.True(Now < Limite, "waited in vain for: " & Cosa)
            Thread.Sleep(200)
        Loop
    End Sub

    ' Connection -> Connect to device, until the phone's data, phonebook and SMS list are in.
    Public Sub Connetti()
        Su(Sub() Form.Connetti.PerformClick())
        AttendiConnessione()
    End Sub

    Public Sub AttendiConnessione()
        Attendi(Function() Form.Status1.Text = Testo("Msg5") & " ---->" And Form.GroupBox6.Enabled, "the connected state")
    End Sub

    ' Connection -> Connect to device on a SIM that asks for its code, until Form2 shows.
    Public Function ConnettiConPin() As Progetto1.Form2
        Dim Form2 As Progetto1.Form2 = Campo("Form2")
        Su(Sub() Form.Connetti.PerformClick())
        Attendi(Function() Form2.Visible, "Form2")
        Return Form2
    End Function

    ' A key typed into a text box, as the keyboard delivers it; True when the box takes it.
    Public Function Digita(ByVal Casella As TextBox, ByVal Tasto As Char) As Boolean
        Dim e As New KeyPressEventArgs(Tasto)
        Su(Sub() GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Casella, New Object() {e}))
        Return Not e.Handled
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The workers' last steps write to the form: closing under them upsets Mono's X11 driver.
        Thread.Sleep(1500)
        If Form IsNot Nothing AndAlso Form.IsHandleCreated AndAlso Ui.IsAlive Then Form.BeginInvoke(New MethodInvoker(AddressOf Form.Close))
        Ui.Join(10000)
        If Telefono IsNot Nothing AndAlso Not Telefono.HasExited Then Telefono.Kill()
    End Sub
End Class
