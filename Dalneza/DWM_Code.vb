Imports System.Runtime.InteropServices

''' <summary>
''' Holds the interop needed to extend a window's frame into its client area.
''' </summary>
Module DWM_Code

    ''' <summary>
    ''' The fields in left, right, top, bottom order match the Windows MARGINS layout that dwmapi
    ''' reads, so the order must not change.
    ''' </summary>
    Public Structure Margins
        Public Sub New(ByVal left As Integer, ByVal right As Integer, ByVal top As Integer, ByVal bottom As Integer)
            Me._left = left
            Me._right = right
            Me._top = top
            Me._bottom = bottom
        End Sub

        ''' <summary>
        ''' Uses one value for every side; -1 extends the frame over the whole client area.
        ''' </summary>
        Public Sub New(ByVal allMargins As Integer)
            Me._left = allMargins
            Me._right = allMargins
            Me._top = allMargins
            Me._bottom = allMargins
        End Sub

#Region "Private Members"
        Private _left As Integer
        Private _right As Integer
        Private _top As Integer
        Private _bottom As Integer
#End Region

#Region "Public Properties"
        Public Property Left() As Integer
            Get
                Return Me._left
            End Get
            Set(ByVal value As Integer)
                Me._left = value
            End Set
        End Property

        Public Property Right() As Integer
            Get
                Return Me._right
            End Get
            Set(ByVal value As Integer)
                Me._right = value
            End Set
        End Property

        Public Property Top() As Integer
            Get
                Return Me._top
            End Get
            Set(ByVal value As Integer)
                Me._top = value
            End Set
        End Property

        Public Property Bottom() As Integer
            Get
                Return Me._bottom
            End Get
            Set(ByVal value As Integer)
                Me._bottom = value
            End Set
        End Property
        ''' <summary>
        ''' True only when all four sides are negative; one negative side alone does not count.
        ''' </summary>
        Public ReadOnly Property IsMarginless() As Boolean
            Get
                Return Me._left < 0 AndAlso Me._right < 0 AndAlso Me._top < 0 AndAlso Me._bottom < 0
            End Get
        End Property
        ''' <summary>
        ''' True only when all four sides are 0, which extends no frame.
        ''' </summary>
        Public ReadOnly Property IsNull() As Boolean
            Get
                Return Me._left = 0 AndAlso Me._right = 0 AndAlso Me._top = 0 AndAlso Me._bottom = 0
            End Get
        End Property
#End Region
    End Structure

    ''' <summary>
    ''' Returns an HRESULT, 0 on success. ByRef passes the structure's address, as the native call
    ''' expects. On systems without dwmapi.dll the call throws DllNotFoundException.
    ''' </summary>
    <DllImport("dwmapi.dll")> _
    Public Function DwmExtendFrameIntoClientArea(ByVal hWnd As System.IntPtr, _
     ByRef pMarInset As Margins) As Integer
    End Function

End Module
