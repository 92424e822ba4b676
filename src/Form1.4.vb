Imports System.Data.OleDb
Imports Microsoft.VisualBasic

Imports VBOLock
Imports System.ComponentModel
Imports System.Security.Cryptography

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

End Class
