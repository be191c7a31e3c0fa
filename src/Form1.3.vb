Imports Microsoft.Win32.Registry
Imports Microsoft.VisualBasic
Imports System.Web.Mail


Partial Public Class Form1
	Inherits System.Windows.Forms.Form

#Region " Personal Variables Declarations "

#End Region


End Class
