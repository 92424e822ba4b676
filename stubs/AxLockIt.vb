' Stand-in for the ActiveX licence control AxVBOLock.AxLockIt (VBOLock), which cannot be had here.
' It holds only the members the program calls. It always refuses: GetTrialStatus answers 0
' (licence file missing) whatever is on disk, and no key is ever made or read.
Namespace AxVBOLock
    Public Class AxLockIt
        Inherits System.Windows.Forms.Control
        Implements System.ComponentModel.ISupportInitialize

        Private LicensePath As String

        ' The control's saved ActiveX state from the form's resources; nothing reads it.
        Public Property OcxState As System.Windows.Forms.AxHost.State

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Public Sub SetPath(ByVal Path As String)
            LicensePath = Path
        End Sub

        ' No licence is registered, so there is no user name.
        Public Function GetUserName() As String
            Return ""
        End Function

        ' 0: the licence file is missing.
        Public Function GetTrialStatus() As Integer
            Return 0
        End Function
    End Class
End Namespace
