Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports CDImage = System.Drawing.Image
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
End Class
