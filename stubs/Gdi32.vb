' Stand-in for the Windows GDI library gdi32, which Mono does not have (it maps gdi32 to libgdiplus,
' which holds none of these functions): the seven members that the closed-area fill (MU_Fill22)
' calls, doing their work with System.Drawing. A brush handle stands for its colour. A memory DC is
' a Graphics over a picture of its own, the size of the DC it is made compatible with; the bitmap
' selected into it is copied onto that picture, and what was drawn is copied back out, under a new
' handle, when another bitmap is selected. Bitmap handles are GDI+ ones (Bitmap.GetHbitmap), so
' Image.FromHbitmap reads them.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

Module Gdi32

    ' A memory DC: the picture it draws on, the Graphics whose handle it is, and what is selected.
    Private Class MemoryDC
        Public Surface As Bitmap
        Public Owner As Graphics
        Public Bitmap As IntPtr
        Public Brush As IntPtr
    End Class

    Private ReadOnly BrushColors As New Dictionary(Of IntPtr, Color)
    Private ReadOnly DCs As New Dictionary(Of IntPtr, MemoryDC)
    ' Brush handles are small numbers, which no GDI+ handle is.
    Private LastBrush As Integer
    ' What a new memory DC holds: a white brush and a one-pixel bitmap, never deleted.
    Private ReadOnly StockBrush As IntPtr = CreateSolidBrush(&HFFFFFF)
    Private ReadOnly StockBitmap As IntPtr = New Bitmap(1, 1).GetHbitmap()

    ' Frees the GDI+ bitmap that a bitmap handle is.
    Private Declare Function GdipDisposeImage Lib "gdiplus" (ByVal image As IntPtr) As Integer

    ''' <summary>
    ''' crColor is a COLORREF laid out as 0x00BBGGRR, not the 0xAARRGGBB of Color.ToArgb. Pure red
    ''' is &amp;HFF as a COLORREF but &amp;HFFFF0000 from ToArgb. ColorTranslator.ToWin32 gives the
    ''' right form. Delete the brush with DeleteObject only after it is no longer selected into a
    ''' DC.
    ''' </summary>
    Public Function CreateSolidBrush(ByVal crColor As Integer) As IntPtr
        LastBrush += 1
        BrushColors(New IntPtr(LastBrush)) = ColorTranslator.FromWin32(crColor)
        Return New IntPtr(LastBrush)
    End Function

    ''' <summary>
    ''' The memory DC returned here starts with a one-pixel monochrome bitmap selected. A real
    ''' bitmap must be selected into it before drawing. It is freed with DeleteDC, never ReleaseDC.
    ''' A zero return means creation failed.
    ''' </summary>
    Public Function CreateCompatibleDC(ByVal hDC As IntPtr) As IntPtr
        Dim Size As SizeF
        Using Source As Graphics = Graphics.FromHdc(hDC)
            Size = Source.VisibleClipBounds.Size
        End Using
        Dim DC As New MemoryDC With {.Surface = New Bitmap(CInt(Size.Width), CInt(Size.Height)), .Bitmap = StockBitmap, .Brush = StockBrush}
        DC.Owner = Graphics.FromImage(DC.Surface)
        Dim Handle As IntPtr = DC.Owner.GetHdc()
        DCs(Handle) = DC
        Return Handle
    End Function

    ''' <summary>
    ''' The bitmap takes the colour format of the DC passed in. Passing a freshly made memory DC,
    ''' rather than a window or screen DC, gives a monochrome bitmap. Free it with DeleteObject once
    ''' no DC has it selected.
    ''' </summary>
    Public Function CreateCompatibleBitmap(ByVal hDC As IntPtr, ByVal nWidth As Integer, ByVal nHeight As Integer) As IntPtr
        Using Picture As New Bitmap(nWidth, nHeight)
            Return Picture.GetHbitmap()
        End Using
    End Function

    ''' <summary>
    ''' Returns the handle that was selected before this call. Select that old handle back before
    ''' DeleteDC so the new bitmap or brush can be deleted, because an object still selected into a
    ''' DC cannot be deleted.
    ''' </summary>
    Public Function SelectObject(ByVal hDC As IntPtr, ByVal hObject As IntPtr) As IntPtr
        Dim DC As MemoryDC = DCs(hDC)
        Dim Old As IntPtr
        If BrushColors.ContainsKey(hObject) Then
            Old = DC.Brush
            DC.Brush = hObject
            Return Old
        End If
        Old = DC.Bitmap
        If Old <> StockBitmap Then
            Using Drawn As Bitmap = Image.FromHbitmap(Old), Copy As Graphics = Graphics.FromImage(Drawn)
                Copy.CompositingMode = CompositingMode.SourceCopy
                Copy.DrawImageUnscaled(DC.Surface, 0, 0)
                GdipDisposeImage(Old)
                Old = Drawn.GetHbitmap()
            End Using
        End If
        Using Picture As Image = Image.FromHbitmap(hObject), Copy As Graphics = Graphics.FromImage(DC.Surface)
            Copy.CompositingMode = CompositingMode.SourceCopy
            Copy.DrawImageUnscaled(Picture, 0, 0)
        End Using
        DC.Bitmap = hObject
        Return Old
    End Function

    ''' <summary>
    ''' Returns zero on failure. Each DC from CreateCompatibleDC needs exactly one DeleteDC, or GDI
    ''' handles pile up until the process reaches its handle limit.
    ''' </summary>
    Public Function DeleteDC(ByVal hDC As IntPtr) As Integer
        If Not DCs.ContainsKey(hDC) Then Return 0
        DCs(hDC).Owner.ReleaseHdc(hDC)
        DCs(hDC).Owner.Dispose()
        DCs(hDC).Surface.Dispose()
        DCs.Remove(hDC)
        Return 1
    End Function

    ''' <summary>
    ''' Returns zero if the handle is invalid or the object is still selected into a DC. This is for
    ''' bitmaps and brushes, not for DCs.
    ''' </summary>
    Public Function DeleteObject(ByVal hObj As IntPtr) As Integer
        If BrushColors.Remove(hObj) Then Return 1
        Return If(GdipDisposeImage(hObj) = 0, 1, 0)
    End Function

    ''' <summary>
    ''' ExtFloodFill paints with whatever brush is currently selected into hdc, so a brush from
    ''' CreateSolidBrush has to be selected first. With wFillType 0 it fills outward until it meets
    ''' crColor as a border. With wFillType 1 it fills every connected pixel that already equals
    ''' crColor. A zero return means nothing was filled, for example when the start point lies
    ''' outside the clip area or does not meet the fill condition.
    ''' </summary>
    Public Function ExtFloodFill(ByVal hdc As IntPtr, ByVal x As Integer, ByVal y As Integer, ByVal crColor As Integer, ByVal wFillType As Integer) As Integer
        Dim DC As MemoryDC = DCs(hdc)
        Dim Width As Integer = DC.Surface.Width, Height As Integer = DC.Surface.Height
        If x < 0 Or y < 0 Or x >= Width Or y >= Height Then Return 0
        Dim Area As BitmapData = DC.Surface.LockBits(New Rectangle(0, 0, Width, Height), ImageLockMode.ReadWrite, PixelFormat.Format32bppArgb)
        Dim Pixels(Width * Height - 1) As Integer
        Marshal.Copy(Area.Scan0, Pixels, 0, Pixels.Length)
        ' Colours are compared without their alpha, as a COLORREF has none.
        Dim Match As Integer = ColorTranslator.FromWin32(crColor).ToArgb() And &HFFFFFF
        Dim Paint As Integer = BrushColors(DC.Brush).ToArgb()
        Dim Done(Pixels.Length - 1) As Boolean
        Dim Todo As New Stack(Of Integer)
        Dim Filled As Integer = 0
        Todo.Push(y * Width + x)
        While Todo.Count > 0
            Dim N As Integer = Todo.Pop()
            ' Fill type 1, the only one called: every connected pixel that has crColor.
            If Done(N) OrElse (Pixels(N) And &HFFFFFF) <> Match Then Continue While
            Done(N) = True
            Pixels(N) = Paint
            Filled += 1
            If N Mod Width > 0 Then Todo.Push(N - 1)
            If N Mod Width < Width - 1 Then Todo.Push(N + 1)
            If N >= Width Then Todo.Push(N - Width)
            If N < Pixels.Length - Width Then Todo.Push(N + Width)
        End While
        Marshal.Copy(Pixels, 0, Area.Scan0, Pixels.Length)
        DC.Surface.UnlockBits(Area)
        Return Filled
    End Function
End Module
