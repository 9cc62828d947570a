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
                ' Mono's grid moves only its cells here, so the bar is moved too; and it is told even
                ' when the bar already stands there, as Mono puts the cells back at the left on each
                ' relayout while the bar keeps its place.
                HorizScrollBar.Value = Math.Min(Value, HorizScrollBar.Maximum)
                GridHScrolled(Me, New ScrollEventArgs(ScrollEventType.ThumbPosition, HorizScrollBar.Value))
                Invalidate()
            End Set
        End Property

        ''' <summary>Mono's grid raises no Scroll event; it is raised here when the user moves the bar.</summary>
        Protected Overrides Sub GridHScrolled(ByVal sender As Object, ByVal se As ScrollEventArgs)
            MyBase.GridHScrolled(sender, se)
            If sender Is HorizScrollBar Then OnScroll(EventArgs.Empty)
        End Sub

        ''' <summary>
        ''' Mono's own relayouts (after an edit, say) put the cells back at the left while the bar
        ''' keeps its place; before drawing, the cells are brought back under the bar.
        ''' </summary>
        Protected Overrides Sub OnPaint(ByVal pe As PaintEventArgs)
            GridHScrolled(Me, New ScrollEventArgs(ScrollEventType.ThumbPosition, HorizScrollBar.Value))
            MyBase.OnPaint(pe)
        End Sub

    End Class

End Namespace
