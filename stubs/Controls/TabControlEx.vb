' Small stand-in for the outside control CSharpWin.TabControlEx, written from the program's callers.
Namespace CSharpWin

    ''' <summary>
    ''' A TabControl that paints itself: the strip and page frame in BackColor and BorderColor,
    ''' the tabs in BaseColor, and a small arrow in ArrowColor under the selected tab.
    ''' </summary>
    Public Class TabControlEx
        Inherits TabControl

        Private _arrowColor As Color = Color.DimGray
        Private _baseColor As Color = Color.LightGray
        Private _borderColor As Color = Color.White
        Private _backColor As Color = SystemColors.Control

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or
                     ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub

        Public Property ArrowColor As Color
            Get
                Return _arrowColor
            End Get
            Set(value As Color)
                _arrowColor = value : Invalidate()
            End Set
        End Property

        Public Property BaseColor As Color
            Get
                Return _baseColor
            End Get
            Set(value As Color)
                _baseColor = value : Invalidate()
            End Set
        End Property

        Public Property BorderColor As Color
            Get
                Return _borderColor
            End Get
            Set(value As Color)
                _borderColor = value : Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' TabControl ignores BackColor; here it fills the strip behind the tabs.
        ''' </summary>
        Public Overrides Property BackColor As Color
            Get
                Return _backColor
            End Get
            Set(value As Color)
                _backColor = value : Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' Only the selected page shows: Mono's TabControl leaves the page selected before a
        ''' SelectedIndex of -1 visible, over the one chosen after it (TrialRun's modes).
        ''' </summary>
        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            For Each page As Control In TabPages
                page.Visible = page Is SelectedTab
            Next
            MyBase.OnSelectedIndexChanged(e)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            g.Clear(_backColor)
            Using pen As New Pen(_borderColor)
                Dim page As Rectangle = DisplayRectangle
                page.Inflate(1, 1)
                g.DrawRectangle(pen, page)
                For i As Integer = 0 To TabCount - 1
                    Dim r As Rectangle = GetTabRect(i)
                    Using fill As New SolidBrush(If(i = SelectedIndex, _baseColor, ControlPaint.Dark(_baseColor)))
                        g.FillRectangle(fill, r)
                    End Using
                    g.DrawRectangle(pen, r)
                    TextRenderer.DrawText(g, TabPages(i).Text, Font, r, If(i = SelectedIndex, Color.Black, ForeColor),
                                          TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine)
                    If i = SelectedIndex Then
                        ' Arrow pointing from the selected tab down into its page.
                        Dim cx As Integer = r.Left + r.Width \ 2
                        Using arrow As New SolidBrush(_arrowColor)
                            g.FillPolygon(arrow, {New Point(cx - 4, r.Bottom - 4), New Point(cx + 4, r.Bottom - 4), New Point(cx, r.Bottom)})
                        End Using
                    End If
                Next
            End Using
        End Sub
    End Class

End Namespace
