Option Explicit On

Imports System.Runtime.InteropServices

Public Class BallonTip

    Private Const ECM_FIRST As Integer = &H1500
    ''' <summary>
    ''' Message code &amp;H1503, three past the ECM_FIRST base of the edit-control message range.
    ''' </summary>
    Private Const EM_SHOWBALLOONTIP As Integer = (ECM_FIRST + 3)

    ''' <summary>
    ''' Each value is passed unchanged as the icon number in ttiIcon, so the numbers must match what
    ''' the edit control expects.
    ''' </summary>
    Public Enum BallonTipIcons
        None = 0
        Info = 1
        Exclamation = 2
        Critical = 3
        Blank = 4
    End Enum

    'Private Methods
    Private Declare Ansi Function SendMessage Lib "user32" Alias "SendMessageA" ( _
    ByVal hWnd As IntPtr, _
    ByVal wMsg As Integer, _
    ByVal wParam As Integer, _
    ByRef lParam As EDITBALLOONTIP) As Integer

    'Private Struct
    <StructLayout(LayoutKind.Sequential)> _
    Private Structure EDITBALLOONTIP
        ''' <summary>
        ''' Holds the marshalled byte size of this structure and is filled in before the message is
        ''' sent.
        ''' </summary>
        Public cbStruct As Integer
        ''' <summary>
        ''' Both strings are marshalled as Unicode string pointers.
        ''' </summary>
        <MarshalAs(UnmanagedType.LPWStr)> Public pszTitle As String
        <MarshalAs(UnmanagedType.LPWStr)> Public pszText As String
        Public ttiIcon As Integer
    End Structure

    'Public Method
    Public Shared Sub ShowEditTip( _
    ByVal targetTextBox As TextBox, _
    ByVal title As String, _
    ByVal text As String, _
    ByVal tipIcon As BallonTipIcons)

        ' The tip is shown only when the OS reports version 5.1; on any other version the method
        ' returns without doing anything.
        If (System.Environment.OSVersion.Version.Major = 5 AndAlso _
            System.Environment.OSVersion.Version.Minor = 1) Then
            Dim MyEditBalloonTip As EDITBALLOONTIP
            MyEditBalloonTip.cbStruct = _
            Marshal.SizeOf(GetType(EDITBALLOONTIP))
            MyEditBalloonTip.pszText = text
            MyEditBalloonTip.pszTitle = title
            ' The enum converts implicitly to its Integer value, so Critical becomes 3.
            MyEditBalloonTip.ttiIcon = tipIcon

            ' ByRef sends a pointer to the marshalled structure as lParam; wParam is 0 and the
            ' return value is discarded.
            SendMessage(targetTextBox.Handle, EM_SHOWBALLOONTIP, _
            0, MyEditBalloonTip)
        End If
    End Sub

End Class
