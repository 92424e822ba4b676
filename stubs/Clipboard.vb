' Stand-in for the desktop clipboard: Mono's X11 clipboard holds no bitmap, so this keeps the
' data object in memory and also hands it on to System.Windows.Forms.Clipboard. With nothing
' held anywhere it answers an empty data object. Only the members the program calls.
Public Class Clipboard

    Private Shared HeldData As DataObject

    Public Shared Sub SetDataObject(ByVal data As Object)
        SetDataObject(data, False)
    End Sub

    Public Shared Sub SetDataObject(ByVal data As Object, ByVal copy As Boolean)
        HeldData = New DataObject(data)
        If TypeOf data Is Image Then HeldData.SetData(DataFormats.Bitmap, data)
        Try
            System.Windows.Forms.Clipboard.SetDataObject(data, copy)
        Catch ex As Exception
        End Try
    End Sub

    Public Shared Function GetDataObject() As IDataObject
        If HeldData Is Nothing Then Return If(System.Windows.Forms.Clipboard.GetDataObject(), New DataObject())
        Return HeldData
    End Function
End Class
