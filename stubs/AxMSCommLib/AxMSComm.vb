' Stand-in for the MSComm ActiveX control (AxMSCommLib.AxMSComm), which has no build for Mono and
' Linux. It keeps only the members the program uses and carries the serial line over TCP: the
' port COMn is 127.0.0.1 on port 7000 + n, or MSCOMM_BASEPORT + n when that variable is set.
Imports System.ComponentModel
Imports System.Net.Sockets
Imports System.Text
Imports System.Windows.Forms

Public Class AxMSComm
    Inherits Control
    Implements ISupportInitialize

    Private Shared ReadOnly Codifica As Encoding = Encoding.GetEncoding(28591)
    Private Linea As TcpClient

    ' The real control keeps its design-time settings here; the stand-in has none to keep.
    Public Property OcxState As AxHost.State
    Public Property CommPort As Short = 1
    Public Property Settings As String = "9600,n,8,1"

    ' True connects to the port's TCP end and throws when nothing answers there, as the real
    ' control throws for a missing port; False closes the line.
    Public Property PortOpen As Boolean
        Get
            Return Linea IsNot Nothing
        End Get
        Set(ByVal value As Boolean)
            If value = PortOpen Then Return
            If value Then
                Dim Base As String = Environment.GetEnvironmentVariable("MSCOMM_BASEPORT")
                Linea = New TcpClient("127.0.0.1", If(String.IsNullOrEmpty(Base), 7000, CInt(Base)) + CommPort)
            Else
                Linea.Close()
                Linea = Nothing
            End If
        End Set
    End Property

    Public Property Output As Object
        Get
            Return ""
        End Get
        Set(ByVal value As Object)
            If Linea Is Nothing Then Throw New InvalidOperationException("The port is not open.")
            Dim Dati() As Byte = Codifica.GetBytes(CStr(value))
            Linea.GetStream().Write(Dati, 0, Dati.Length)
        End Set
    End Property

    ' What arrived since the last read; reading empties it.
    Public ReadOnly Property Input As Object
        Get
            If Linea Is Nothing OrElse Linea.Available = 0 Then Return ""
            Dim Dati(Linea.Available - 1) As Byte
            Dim Letti As Integer = Linea.GetStream().Read(Dati, 0, Dati.Length)
            Return Codifica.GetString(Dati, 0, Letti)
        End Get
    End Property

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
    End Sub
End Class
