Option Strict Off
Option Explicit On

Namespace Global.SPCControls

    ''' <summary>
    ''' A DataGrid whose horizontal scroll position can be read and set, so that two grids of the
    ''' same columns can be kept scrolled together.
    ''' </summary>
    Public Class ScrollableGrid
        Inherits System.Windows.Forms.DataGrid

        ''' <summary>The horizontal scroll position, in pixels from the left.</summary>
        Public Property HorizScrollBarX() As Integer
            Get
                Return HorizScrollBar.Value
            End Get
            Set(ByVal Value As Integer)
                ' Told even when the bar already stands there: Mono puts the cells back at the left
                ' on each relayout while the bar keeps its place.
                GridHScrolled(Me, New ScrollEventArgs(ScrollEventType.ThumbPosition, Value))
            End Set
        End Property

    End Class

End Namespace
