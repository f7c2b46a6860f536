' Stand-in for the maker's library (GALRARIX.LED.LEDNumber): an LED-style number display.
Namespace GALRARIX.LED
    Public Enum LEDTypeEnum
        ''' <summary>Seven-segment digits drawn as polygons.</summary>
        Segments
        ''' <summary>Digits written with FontDigitFont, scaled to FontSize.</summary>
        FontDigits
    End Enum

    ''' <summary>
    ''' Draws Text right-aligned in MaxValue's digit count (a leading "-" lights the middle
    ''' segment) in ForeColor on BackColor. Its size always follows from FontSize (digit height),
    ''' the digit count, Spacing, PaddingHoriz and PaddingVertical: every setter re-sizes it, and a
    ''' Size set from outside is ignored. Selectable: a click focuses it, so KeyDown and Enter
    ''' reach the form.
    ''' </summary>
    Public Class LEDNumber
        Inherits Control

        ''' <summary>Segment bits a=1 (top), b=2, c=4, d=8 (bottom), e=16, f=32, g=64 (middle), for
        ''' "0" to "9".</summary>
        Private Shared ReadOnly DIGIT_SEGMENTS() As Integer = {63, 6, 91, 79, 102, 109, 125, 7, 127, 111}
        ''' <summary>Digit cell width as a share of its height.</summary>
        Private Const DIGIT_WIDTH As Single = 0.55F

        Private m_eDigitType As LEDTypeEnum
        Private m_oFontDigitFont As Font
        Private m_lFontSize As Long = 50
        Private m_lMaxValue As Long = 9
        Private m_lSpacing As Long
        Private m_lPaddingHoriz As Long
        Private m_lPaddingVertical As Long

        Public Sub New()
            Me.SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or _
                ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or _
                ControlStyles.Selectable, True)
            Me.TabStop = True
            Me.UpdateLEDSize()
        End Sub

        Public Property DigitType() As LEDTypeEnum
            Get
                Return m_eDigitType
            End Get
            Set(ByVal Value As LEDTypeEnum)
                m_eDigitType = Value
                Me.Invalidate()
            End Set
        End Property
        Public Property FontDigitFont() As Font
            Get
                Return m_oFontDigitFont
            End Get
            Set(ByVal Value As Font)
                m_oFontDigitFont = Value
                Me.Invalidate()
            End Set
        End Property
        Public Property FontSize() As Long
            Get
                Return m_lFontSize
            End Get
            Set(ByVal Value As Long)
                m_lFontSize = Value
                Me.UpdateLEDSize()
            End Set
        End Property
        Public Property MaxValue() As Long
            Get
                Return m_lMaxValue
            End Get
            Set(ByVal Value As Long)
                m_lMaxValue = Value
                Me.UpdateLEDSize()
            End Set
        End Property
        Public Property Spacing() As Long
            Get
                Return m_lSpacing
            End Get
            Set(ByVal Value As Long)
                m_lSpacing = Value
                Me.UpdateLEDSize()
            End Set
        End Property
        Public Property PaddingHoriz() As Long
            Get
                Return m_lPaddingHoriz
            End Get
            Set(ByVal Value As Long)
                m_lPaddingHoriz = Value
                Me.UpdateLEDSize()
            End Set
        End Property
        Public Property PaddingVertical() As Long
            Get
                Return m_lPaddingVertical
            End Get
            Set(ByVal Value As Long)
                m_lPaddingVertical = Value
                Me.UpdateLEDSize()
            End Set
        End Property

#Region "Layout"
        ''' <summary>The digit height in pixels, at least 1.</summary>
        Protected ReadOnly Property DigitHeight() As Single
            Get
                Return Math.Max(1, m_lFontSize)
            End Get
        End Property

        ''' <summary>The digit places in each group, left to right: one group of MaxValue's digits.</summary>
        Protected Overridable Function DigitGroups() As Long()
            Return New Long() {DigitCount(m_lMaxValue)}
        End Function

        ''' <summary>The width between two groups.</summary>
        Protected Overridable Function GroupGap() As Single
            Return Math.Max(0, m_lSpacing)
        End Function

        ''' <summary>Paints the gap between two groups (nothing here).</summary>
        Protected Overridable Sub PaintGap(ByVal g As Graphics, ByVal GapArea As RectangleF)
        End Sub

        ''' <summary>One character per digit place; a space shows a blank place.</summary>
        Protected Overridable Function DisplayText(ByVal Places As Integer) As String
            Return FitRight(Me.Text, Places)
        End Function

        Protected Shared Function DigitCount(ByVal Max As Long) As Integer
            Return Math.Abs(Max).ToString().Length
        End Function

        ''' <summary>TheText right-aligned in Places characters, cut to its last Places characters.</summary>
        Protected Shared Function FitRight(ByVal TheText As String, ByVal Places As Integer) As String
            TheText = TheText.PadLeft(Places)
            Return TheText.Substring(TheText.Length - Places)
        End Function

        ''' <summary>Re-sizes the control after a setting changed.</summary>
        Protected Sub UpdateLEDSize()
            Me.Size = Me.LEDSize()
            Me.Invalidate()
        End Sub

        Private Function LEDSize() As Size
            Dim sngWidth As Single = 2 * Math.Max(0, m_lPaddingHoriz)
            Dim lGroups() As Long = Me.DigitGroups()
            For iGroup As Integer = 0 To lGroups.Length - 1
                If iGroup > 0 Then sngWidth += Me.GroupGap()
                sngWidth += lGroups(iGroup) * DIGIT_WIDTH * Me.DigitHeight + _
                    (lGroups(iGroup) - 1) * Math.Max(0, m_lSpacing)
            Next
            Return New Size(CInt(sngWidth), CInt(2 * Math.Max(0, m_lPaddingVertical) + Me.DigitHeight))
        End Function

        Protected Overrides Sub SetBoundsCore(ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal height As Integer, ByVal specified As BoundsSpecified)
            Dim oSize As Size = Me.LEDSize()
            MyBase.SetBoundsCore(x, y, oSize.Width, oSize.Height, specified)
        End Sub
#End Region

#Region "Painting"
        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            Me.Invalidate()
            MyBase.OnTextChanged(e)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            Dim lGroups() As Long = Me.DigitGroups()
            Dim iPlaces As Integer = 0
            For Each lGroup As Long In lGroups
                iPlaces += CInt(lGroup)
            Next
            Dim sShown As String = Me.DisplayText(iPlaces)

            Dim sngHeight As Single = Me.DigitHeight
            Dim sngWidth As Single = DIGIT_WIDTH * sngHeight
            Dim x As Single = Math.Max(0, m_lPaddingHoriz)
            Dim y As Single = Math.Max(0, m_lPaddingVertical)
            Dim iPlace As Integer = 0
            Using oLit As New SolidBrush(Me.ForeColor), oDim As New SolidBrush(Me.DimColor())
                For iGroup As Integer = 0 To lGroups.Length - 1
                    If iGroup > 0 Then
                        Me.PaintGap(g, New RectangleF(x, y, Me.GroupGap(), sngHeight))
                        x += Me.GroupGap()
                    End If
                    For iDigit As Integer = 0 To CInt(lGroups(iGroup)) - 1
                        If iDigit > 0 Then x += Math.Max(0, m_lSpacing)
                        Dim oCell As New RectangleF(x, y, sngWidth, sngHeight)
                        If m_eDigitType = LEDTypeEnum.Segments Then
                            PaintSegments(g, oCell, SegmentsOf(sShown.Chars(iPlace)), oLit, oDim)
                        ElseIf SegmentsOf(sShown.Chars(iPlace)) <> 0 Then
                            Me.PaintFontDigit(g, oCell, sShown.Chars(iPlace), oLit)
                        End If
                        x += sngWidth
                        iPlace += 1
                    Next
                Next
            End Using
            MyBase.OnPaint(e)
        End Sub

        ''' <summary>Unlit segments: a fifth of ForeColor over BackColor.</summary>
        Private Function DimColor() As Color
            Dim oFore As Color = Me.ForeColor
            Dim oBack As Color = Me.BackColor
            Return Color.FromArgb((oFore.R + 4 * CInt(oBack.R)) \ 5, (oFore.G + 4 * CInt(oBack.G)) \ 5, (oFore.B + 4 * CInt(oBack.B)) \ 5)
        End Function

        ''' <summary>The lit segments of a character: digits, "-", and "T" and "O" for signs; 0 for
        ''' a blank.</summary>
        Private Shared Function SegmentsOf(ByVal TheChar As Char) As Integer
            Select Case Char.ToUpperInvariant(TheChar)
                Case "0"c To "9"c
                    Return DIGIT_SEGMENTS(AscW(TheChar) - AscW("0"c))
                Case "-"c
                    Return 64
                Case "T"c
                    Return 120
                Case "O"c
                    Return 63
            End Select
            Return 0
        End Function

        Private Shared Sub PaintSegments(ByVal g As Graphics, ByVal Cell As RectangleF, ByVal Segments As Integer, ByVal LitBrush As Brush, ByVal DimBrush As Brush)
            Dim sngHalf As Single = Cell.Width * 0.1F
            Dim sngGap As Single = sngHalf * 0.3F
            Dim sngLeft As Single = Cell.Left + sngHalf
            Dim sngRight As Single = Cell.Right - sngHalf
            Dim sngTop As Single = Cell.Top + sngHalf
            Dim sngMiddle As Single = Cell.Top + Cell.Height / 2
            Dim sngBottom As Single = Cell.Bottom - sngHalf
            ' a, b, c, d, e, f, g as (horizontal, line, from, to).
            Dim oSegments(,) As Single = { _
                {1, sngTop, sngLeft, sngRight}, {0, sngRight, sngTop, sngMiddle}, _
                {0, sngRight, sngMiddle, sngBottom}, {1, sngBottom, sngLeft, sngRight}, _
                {0, sngLeft, sngMiddle, sngBottom}, {0, sngLeft, sngTop, sngMiddle}, _
                {1, sngMiddle, sngLeft, sngRight}}
            For iSegment As Integer = 0 To 6
                Dim a As Single = oSegments(iSegment, 2) + sngGap
                Dim b As Single = oSegments(iSegment, 3) - sngGap
                Dim c As Single = oSegments(iSegment, 1)
                Dim oPoints() As PointF = { _
                    New PointF(a, c), New PointF(a + sngHalf, c - sngHalf), New PointF(b - sngHalf, c - sngHalf), _
                    New PointF(b, c), New PointF(b - sngHalf, c + sngHalf), New PointF(a + sngHalf, c + sngHalf)}
                If oSegments(iSegment, 0) = 0 Then
                    For iPoint As Integer = 0 To oPoints.Length - 1
                        oPoints(iPoint) = New PointF(oPoints(iPoint).Y, oPoints(iPoint).X)
                    Next
                End If
                If (Segments And (1 << iSegment)) <> 0 Then
                    g.FillPolygon(LitBrush, oPoints)
                Else
                    g.FillPolygon(DimBrush, oPoints)
                End If
            Next
        End Sub

        ''' <summary>Writes the character in FontDigitFont's family, scaled so an "8" fills the
        ''' cell's height, and narrowed if it is wider than the cell.</summary>
        Private Sub PaintFontDigit(ByVal g As Graphics, ByVal Cell As RectangleF, ByVal TheChar As Char, ByVal TheBrush As Brush)
            Dim oFont As Font = If(m_oFontDigitFont, Me.Font)
            Using oEight As New Drawing2D.GraphicsPath(), oPath As New Drawing2D.GraphicsPath()
                oEight.AddString("8", oFont.FontFamily, oFont.Style, 100, PointF.Empty, StringFormat.GenericTypographic)
                oPath.AddString(TheChar.ToString(), oFont.FontFamily, oFont.Style, 100, PointF.Empty, StringFormat.GenericTypographic)
                Dim oBox As RectangleF = oEight.GetBounds()
                If oBox.Height <= 0 OrElse oBox.Width <= 0 Then Exit Sub
                Dim sngScaleY As Single = Cell.Height / oBox.Height
                Using oMatrix As New Drawing2D.Matrix()
                    oMatrix.Translate(Cell.Left + Cell.Width / 2, Cell.Top)
                    oMatrix.Scale(Math.Min(sngScaleY, Cell.Width / oBox.Width), sngScaleY)
                    oMatrix.Translate(-(oBox.Left + oBox.Width / 2), -oBox.Top)
                    oPath.Transform(oMatrix)
                End Using
                g.FillPath(TheBrush, oPath)
            End Using
        End Sub
#End Region

#Region "Focus"
        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            Me.Focus()
            MyBase.OnMouseDown(e)
        End Sub

        ''' <summary>The arrow keys reach KeyDown instead of moving the focus.</summary>
        Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Left, Keys.Right, Keys.Up, Keys.Down
                    Return True
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function
#End Region
    End Class
End Namespace
