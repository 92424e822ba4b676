''' <summary>
''' Wraps one bitmap, set at construction and exposed read-only.
''' </summary>
Public Class ImageItem2
    Public ReadOnly Property Image() As Bitmap
        Get
            Return _image
        End Get
    End Property
    Private _image As Bitmap

    Protected Sub New()
    End Sub

    Public Sub New(ByVal i As Image)
        ' Converting Image to Bitmap here requires the argument to actually be a Bitmap.
        _image = i
    End Sub
End Class
