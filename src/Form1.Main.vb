Imports System.IO.File, System.Drawing
Imports System.Threading.thread
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Entry point; STAThread gives the UI thread the single-threaded apartment that Windows Forms
    ''' needs for COM features such as the clipboard.
    ''' </summary>
    <STAThread()> Public Shared Sub Main()
        ' Blocks in the message loop until this form closes.
        Application.Run(New Form1())
    End Sub

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on explicit disposal, not from a finalizer; the base call
        ' runs either way.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

#End Region


End Class
