' Small stand-in for the outside control Framework.Controls.XpProgressBar, written from the program's callers.
Namespace Framework.Controls

    ''' <summary>
    ''' A progress bar drawing Position between PositionMin and PositionMax as steps of SteepWidth
    ''' pixels, SteepDistance apart, shaded from ColorBarBorder at the edges to ColorBarCenter in the
    ''' middle, over ColorBackGround, with Text centred in ColorText (shadowed when TextShadow).
    ''' </summary>
    Public Class XpProgressBar
        Inherits Control

        Private _position As Integer = 0
        Private _positionMin As Integer = 0
        Private _positionMax As Integer = 100
        Private _colorBackGround As Color = Color.White
        Private _colorBarBorder As Color = Color.Blue
        Private _colorBarCenter As Color = Color.RoyalBlue
        Private _colorText As Color = Color.Black
        Private _textShadow As Boolean = True
        Private _steepDistance As Byte = 2
        Private _steepWidth As Byte = 6

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or
                     ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub

        Public Property Position As Integer
            Get
                Return _position
            End Get
            Set(value As Integer)
                _position = value : Invalidate()
            End Set
        End Property

        Public Property PositionMin As Integer
            Get
                Return _positionMin
            End Get
            Set(value As Integer)
                _positionMin = value : Invalidate()
            End Set
        End Property

        Public Property PositionMax As Integer
            Get
                Return _positionMax
            End Get
            Set(value As Integer)
                _positionMax = value : Invalidate()
            End Set
        End Property

        Public Property ColorBackGround As Color
            Get
                Return _colorBackGround
            End Get
            Set(value As Color)
                _colorBackGround = value : Invalidate()
            End Set
        End Property

        Public Property ColorBarBorder As Color
            Get
                Return _colorBarBorder
            End Get
            Set(value As Color)
                _colorBarBorder = value : Invalidate()
            End Set
        End Property

        Public Property ColorBarCenter As Color
            Get
                Return _colorBarCenter
            End Get
            Set(value As Color)
                _colorBarCenter = value : Invalidate()
            End Set
        End Property

        Public Property ColorText As Color
            Get
                Return _colorText
            End Get
            Set(value As Color)
                _colorText = value : Invalidate()
            End Set
        End Property

        Public Property TextShadow As Boolean
            Get
                Return _textShadow
            End Get
            Set(value As Boolean)
                _textShadow = value : Invalidate()
            End Set
        End Property

        Public Property SteepDistance As Byte
            Get
                Return _steepDistance
            End Get
            Set(value As Byte)
                _steepDistance = value : Invalidate()
            End Set
        End Property

        Public Property SteepWidth As Byte
            Get
                Return _steepWidth
            End Get
            Set(value As Byte)
                _steepWidth = value : Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            Dim inner As New Rectangle(1, 1, Width - 2, Height - 2)
            g.Clear(_colorBackGround)
            ControlPaint.DrawBorder(g, ClientRectangle, _colorBarBorder, ButtonBorderStyle.Solid)
            If inner.Width <= 0 OrElse inner.Height <= 0 Then Return

            ' Fraction done, kept within the bar, e.g. 42 of 0..100 fills 42% of the inner width.
            Dim span As Integer = Math.Max(1, _positionMax - _positionMin)
            Dim fraction As Double = Math.Min(1.0, Math.Max(0.0, (_position - _positionMin) / span))
            Dim barRight As Integer = inner.Left + CInt(inner.Width * fraction)
            Dim stepWidth As Integer = Math.Max(1, CInt(_steepWidth))

            ' Top half shades border to centre colour, bottom half back to the border colour.
            Dim half As Integer = Math.Max(1, inner.Height \ 2)
            Using top As New LinearGradientBrush(New Rectangle(inner.Left, inner.Top, inner.Width, half), _colorBarBorder, _colorBarCenter, LinearGradientMode.Vertical),
                  bottom As New LinearGradientBrush(New Rectangle(inner.Left, inner.Top + half - 1, inner.Width, inner.Height - half + 1), _colorBarCenter, _colorBarBorder, LinearGradientMode.Vertical)
                Dim x As Integer = inner.Left
                While x < barRight
                    Dim w As Integer = Math.Min(stepWidth, barRight - x)
                    g.FillRectangle(top, x, inner.Top, w, half)
                    g.FillRectangle(bottom, x, inner.Top + half, w, inner.Height - half)
                    x += stepWidth + _steepDistance
                End While
            End Using

            If Text <> "" Then
                Dim flags As TextFormatFlags = TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine
                If _textShadow Then
                    TextRenderer.DrawText(g, Text, Font, New Rectangle(inner.Left + 1, inner.Top + 1, inner.Width, inner.Height), Color.Black, flags)
                End If
                TextRenderer.DrawText(g, Text, Font, inner, _colorText, flags)
            End If
        End Sub
    End Class

End Namespace
