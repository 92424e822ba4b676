Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Bitmap
Imports System.Drawing.Imaging
Partial Public Class Form1
	Inherits System.Windows.Forms.Form
	
	
End Class
