''' <summary>
''' Draws the glass controls' text (cLabel, cListbox, ctextbox) with System.Drawing: the region is
''' first filled with black, which the glass frame shows through, then the text is drawn over it.
''' </summary>
Public Class GlassText

    Public Sub FillBlackRegion(ByVal gph As Graphics, ByVal rgn As Rectangle)
        gph.FillRectangle(Brushes.Black, rgn)
        gph.Dispose()
    End Sub

    ''' <summary>
    ''' Draws the text in the control's own colour. The glow of Windows' themed text is not drawn.
    ''' </summary>
    Public Sub DrawTextOnGlass(ByVal hwnd As IntPtr, ByVal text As String, ByVal font As Font, ByVal ctlrct As Rectangle, ByVal iGlowSize As Integer)
        Dim ctl As Control = Control.FromHandle(hwnd)
        Using gph As Graphics = Graphics.FromHwnd(hwnd), fore As New SolidBrush(If(ctl Is Nothing, Color.Black, ctl.ForeColor))
            gph.DrawString(text, font, fore, ctlrct)
        End Using
    End Sub

End Class

Public Module GlassTextNative
    ' WM_PRINT, with which cListbox and ctextbox ask the control to paint itself into a device context.
    Public Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As IntPtr, ByVal lParam As Integer) As Integer
End Module
