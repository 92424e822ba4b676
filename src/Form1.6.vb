Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports Microsoft.Win32
Imports System.math

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

End Class
