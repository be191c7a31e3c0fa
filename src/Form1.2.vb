Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports Microsoft.Win32
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Codice generato da Progettazione Windows Form "

#End Region

End Class
