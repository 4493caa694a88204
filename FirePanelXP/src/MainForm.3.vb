Imports Microsoft.Win32
Imports System.ComponentModel
Imports System.Security.Principal
Imports System.Threading
Imports System.Xml.Serialization

Partial Public Class MainForm
	Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

End Class
