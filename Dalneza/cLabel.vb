Imports System.Windows.Forms

''' <summary>
''' Label whose WndProc lets the base class paint, then on each WM_PAINT draws over the client area
''' with GlassText's FillBlackRegion and DrawTextOnGlass.
''' </summary>
Public Class cLabel
    Inherits Label

    Private txtOnGlass As New GlassText()

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' The base handler runs first so that the GlassText drawing lands on top of the normal
        ' label painting.
        MyBase.WndProc(m)
        Select Case m.Msg
            Case 15 ' WM_PAINT
                txtOnGlass.FillBlackRegion(Me.CreateGraphics, Me.ClientRectangle) ' Redraw the black region
                txtOnGlass.DrawTextOnGlass(Me.Handle, Me.Text, Me.Font, New Rectangle(0, 0, Me.Width, Me.Height), 6) ' Redraw the text
        End Select
    End Sub

End Class
