Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Math
Imports Microsoft.Win32.SafeHandles
Imports VB = Microsoft.VisualBasic

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

End Class
