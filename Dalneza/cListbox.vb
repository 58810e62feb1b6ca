Imports System.Windows.Forms
Imports System.Runtime.InteropServices

Public Class cListbox
    Inherits ListBox

    Private txtOnGlass As New GlassText()
    Public Declare Function BitBlt Lib "gdi32" (ByVal hDestDC As Integer, ByVal x As Integer, ByVal y As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hSrcDC As Integer, ByVal xSrc As Integer, ByVal ySrc As Integer, ByVal dwRop As Integer) As Integer

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        MyBase.WndProc(m)

        Select Case m.Msg
            Case 15 ' WM_Paint


                ' this should redraw the content of the list box in a bitmap
                Dim bmp1 As Bitmap = _
                New Bitmap(ClientRectangle.Width, ClientRectangle.Height)
                Dim g1 As Graphics = Me.CreateGraphics()
                Dim hdc As IntPtr = g1.GetHdc()
                ' WM_PRINT with PRF_CHILDREN + PRF_CLIENT + PRF_ERASEBKGND + PRF_NONCLIENT
                SendMessage(Handle, &H317, hdc, _
                30)

                ' use a new graphics and place the current image
                ' of the list box in it
                Dim gForm As Graphics = Graphics.FromImage(bmp1)
                Dim hdc2 As IntPtr = gForm.GetHdc()
                BitBlt(hdc2, ClientRectangle.X, ClientRectangle.Y, ClientRectangle.Width, ClientRectangle.Height, hdc, 0, 0, &HCC0020) ' SRCCOPY
                gForm.ReleaseHdc(hdc2)
                g1.ReleaseHdc(hdc)

                g1.DrawImage(bmp1, ClientRectangle.X, ClientRectangle.Y)
                g1.Dispose()
                gForm.Dispose()
                bmp1.Dispose()
        End Select
    End Sub
End Class
