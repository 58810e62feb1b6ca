''' <summary>
''' Repaints the text box from a copy of itself: after the base window procedure handles message
''' &amp;HF, it sends &amp;H317 so the control draws into its own screen DC, BitBlts that DC into an
''' off-screen bitmap and draws the bitmap back over the client area.
''' </summary>
Public Class ctextbox
    Inherits TextBox

    Public Declare Function BitBlt Lib "gdi32" (ByVal hDestDC As Integer, ByVal x As Integer, ByVal y As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hSrcDC As Integer, ByVal xSrc As Integer, ByVal ySrc As Integer, ByVal dwRop As Integer) As Integer

    Dim txtOnGlass As New GlassText

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        MyBase.WndProc(m)
        If m.Msg = &HF Then
            Dim DrawBox As New Bitmap(Me.ClientRectangle.Width, Me.ClientRectangle.Height)
            Dim DrawObj As Graphics = Me.CreateGraphics()
            Dim DrawDC As IntPtr = DrawObj.GetHdc()
            SendMessage(Me.Handle, &H317, DrawDC, 30)
            Dim BoxObj As Graphics = Graphics.FromImage(DrawBox)
            Dim BoxDC As IntPtr = BoxObj.GetHdc()
            BitBlt(BoxDC, Me.ClientRectangle.X, Me.ClientRectangle.Y, Me.ClientRectangle.Width, Me.ClientRectangle.Height, DrawDC, 0, 0, &HCC0020)
            ' Both HDCs are released before DrawImage, since a Graphics can't draw while its HDC
            ' is held.
            BoxObj.ReleaseHdc(BoxDC)
            DrawObj.ReleaseHdc(DrawDC)
            DrawObj.DrawImage(DrawBox, Me.ClientRectangle.X, Me.ClientRectangle.Y)
            DrawObj.Dispose()
            BoxObj.Dispose()
            DrawBox.Dispose()
        End If
    End Sub
End Class
