Namespace CommandLink
    ''' <summary>
    ''' Ein Befehlslink im Aero-Stil: das Bild neben einer Überschrift, darunter die Beschreibung.
    ''' </summary>
    Public Class AeroCommandLink
        Inherits Button

        ''' <summary>
        ''' Chooses where the image sits in the button's height: Top keeps an 8-pixel margin from
        ''' the top edge, Middle centres it, and Bottom keeps an 8-pixel margin from the bottom
        ''' edge.
        ''' </summary>
        Public Enum VerticalAlign
            Top
            Middle
            Bottom
        End Enum

        ''' <summary>
        ''' The texts start as empty strings rather than Nothing, so OnPaint can measure and draw
        ''' them before any text is set.
        ''' </summary>
        Private vHeaderText As String = ""
        Private vDescriptionText As String = ""
        Private vImageVerticalAlign As VerticalAlign = VerticalAlign.Middle

        ''' <summary>
        ''' Each setter calls Invalidate so the new value is drawn straight away.
        ''' </summary>
        Public Property HeaderText As String
            Get
                Return vHeaderText
            End Get
            Set(value As String)
                vHeaderText = value
                Invalidate()
            End Set
        End Property

        Public Property DescriptionText As String
            Get
                Return vDescriptionText
            End Get
            Set(value As String)
                vDescriptionText = value
                Invalidate()
            End Set
        End Property

        Public Property ImageVerticalAlign As VerticalAlign
            Get
                Return vImageVerticalAlign
            End Get
            Set(value As VerticalAlign)
                vImageVerticalAlign = value
                Invalidate()
            End Set
        End Property

        Public Sub New()
            ' UserPaint makes OnPaint draw the whole control. Because it never calls
            ' MyBase.OnPaint, the Button's own Text is not drawn; only HeaderText and
            ' DescriptionText appear.
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.SupportsTransparentBackColor, True)
            Cursor = Cursors.Hand
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            ' Clearing to the parent's BackColor makes the control blend into its container.
            e.Graphics.Clear(If(Parent IsNot Nothing, Parent.BackColor, SystemColors.Control))
            ' Hover is worked out at paint time from the cursor position, so OnMouseEnter and
            ' OnMouseLeave must invalidate for the highlight to appear and disappear.
            If ClientRectangle.Contains(PointToClient(MousePosition)) Then
                Using Fill As New SolidBrush(Color.FromArgb(230, 240, 250)), Border As New Pen(Color.FromArgb(180, 200, 230))
                    e.Graphics.FillRectangle(Fill, 0, 0, Width - 1, Height - 1)
                    e.Graphics.DrawRectangle(Border, 0, 0, Width - 1, Height - 1)
                End Using
            End If

            Dim TextLeft As Integer = 8
            If Image IsNot Nothing Then
                Dim ImageTop As Integer = 8
                ' For example, with a Height of 60 and an image 32 high, Middle gives (60-32)\2 =
                ' 14 and Bottom gives 60-32-8 = 20.
                If vImageVerticalAlign = VerticalAlign.Middle Then ImageTop = (Height - Image.Height) \ 2
                If vImageVerticalAlign = VerticalAlign.Bottom Then ImageTop = Height - Image.Height - 8
                e.Graphics.DrawImage(Image, 8, ImageTop, Image.Width, Image.Height)
                TextLeft += Image.Width + 6
            End If

            ' The header is measured so the description can start directly below it, at 6 plus the
            ' header height.
            Dim HeaderSize As Size = TextRenderer.MeasureText(vHeaderText, Font)
            TextRenderer.DrawText(e.Graphics, vHeaderText, Font, New Point(TextLeft, 6), ForeColor)
            ' The description uses 70% of the control's font size, so 10 pt becomes 7 pt. The font
            ' is created on each paint and disposed afterwards.
            Using DescriptionFont As New Font(Font.FontFamily, Font.Size * 0.7F)
                TextRenderer.DrawText(e.Graphics, vDescriptionText, DescriptionFont, New Rectangle(TextLeft, 6 + HeaderSize.Height, Width - TextLeft - 8, Height - HeaderSize.Height - 6), ForeColor, TextFormatFlags.WordBreak)
            End Using
        End Sub

        Protected Overrides Sub OnMouseEnter(e As EventArgs)
            MyBase.OnMouseEnter(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseLeave(e As EventArgs)
            MyBase.OnMouseLeave(e)
            Invalidate()
        End Sub
    End Class
End Namespace
