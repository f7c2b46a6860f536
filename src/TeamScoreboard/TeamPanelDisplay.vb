' Shows one team's score as an LED number, with an optional name label above or below it and an
' optional picture to the left or right, scaled to fit a given area. Layout takes two passes: the
' controls are first sized at a trial height of 100 to learn the panel's shape, that shape is
' zoomed into the available size, and the controls are then sized again at the fitted height and
' placed. The name's font size is chosen by a binary search that measures on a second label.
' Another panel can copy this panel's finished layout, and the sort index is obtained by raising
' an event for the owner to answer.
Namespace TeamScoreboard
Partial Friend Class TeamPanelDisplay
    Implements ITeamPanel

#Region "Members"
    ''' <summary>
    ''' These are relative vertical shares used by SizeControls: the score gets 70 parts, the gap
    ''' between score and name gets 5, and the name gets 70 times TeamNameHeight percent.
    ''' </summary>
    Private Const PROPORTION_SCORE As Long = 70
    Private Const PROPORTION_SPACING As Long = 5

    Private m_oPanelOptions As TeamPanelOptions
    ''' <summary>
    ''' Zero in either dimension makes MoveControls do nothing, so layout waits until a real area is
    ''' known.
    ''' </summary>
    Private m_oAvailableSize As Size
    ''' <summary>
    ''' The name label is centered in this rectangle. SizeControls sets its height and width, and
    ''' MoveControls sets its location. When a copied rectangle is empty, the name is hidden.
    ''' </summary>
    Private m_oTeamNameArea As Rectangle
    Private m_oTeamColor As System.Drawing.Color
#End Region

#Region "Construction/Destruction"
    Public Sub New()
        ' The control's size before the designer code runs is recorded as the first area to fit
        ' into.
        m_oAvailableSize = Me.Size
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        MoveControls()
    End Sub
#End Region

#Region "ITeamPanel Members"
    Public Property PanelOptions() As TeamPanelOptions
        Get
            Return m_oPanelOptions
        End Get

        Set(ByVal Value As TeamPanelOptions)
            m_oPanelOptions = Value
            MoveControls()
            ColorControls()
        End Set
    End Property

    ''' <summary>
    ''' Nothing changes while no options are set. Otherwise the name uses the team color only when
    ''' UseTeamColors is on. This runs whenever the options or the team color change.
    ''' </summary>
    Private Sub ColorControls()
        If m_oPanelOptions Is Nothing Then Exit Sub

        With m_oPanelOptions
            lednScore.BackColor = .ColorNumberBack
            lednScore.ForeColor = .ColorScore
            If m_oPanelOptions.UseTeamColors Then
                lblName.ForeColor = m_oTeamColor
            Else
                lblName.ForeColor = .ColorText
            End If
        End With
    End Sub

    Private Sub MoveControls()
        Dim oScoreLoc As Point = Point.Empty

        ' MoveControls runs again from FitInAvailableSize and the PanelOptions setter, so exiting
        ' here only defers layout.
        If m_oAvailableSize.Width = 0 Then Exit Sub
        If m_oAvailableSize.Height = 0 Then Exit Sub

        ' Sizing at height 100 only yields the panel's proportions, which are then scaled into the
        ' available area.
        Dim oRealSize As Size = SizeControls(100)
        Dim oBestSpot As Size
        ' oBestSpot is read back after this call as the size that fits the available area; if
        ' either side is zero, the current layout is left unchanged.
        ZoomObjectInObject(oRealSize, m_oAvailableSize, oBestSpot, Point.Empty)

        If oBestSpot.Width = 0 Then Exit Sub
        If oBestSpot.Height = 0 Then Exit Sub

        ' In the second pass every control is sized for real at the fitted height, and the result
        ' becomes the panel's size.
        oRealSize = SizeControls(oBestSpot.Height)

        If oRealSize.Width = 0 Or oRealSize.Height = 0 Then Exit Sub

        Me.Size = oRealSize

        With m_oPanelOptions
            If m_oPanelOptions Is Nothing OrElse _
                    m_oPanelOptions.TeamNameLocation = TeamNameLocationEnum.None Then
                lblName.Visible = False
                m_oTeamNameArea = Rectangle.Empty
            Else
                lblName.Visible = True
                ' With the name above, the score is pushed to the bottom edge. With the name
                ' below, the score stays at the top and the name area sits at the bottom.
                If m_oPanelOptions.TeamNameLocation = TeamNameLocationEnum.Above Then
                    m_oTeamNameArea.Location = New Point(0, 0)
                    oScoreLoc.Y = oRealSize.Height - lednScore.Height
                Else
                    m_oTeamNameArea.Location = _
                            New Point(0, oRealSize.Height - m_oTeamNameArea.Height)
                End If
                FitTeamNameLabel()
            End If

            If m_oPanelOptions Is Nothing OrElse _
                    m_oPanelOptions.TeamPictureLocation = TeamPictureLocationEnum.None Then
                picPicture.Visible = False
            Else
                picPicture.Visible = True
                ' The picture shares the score's vertical position. A left picture pushes the
                ' score to the right edge, while a right picture leaves the score at X zero.
                If m_oPanelOptions.TeamPictureLocation = TeamPictureLocationEnum.Left Then
                    picPicture.Location = New Point(0, oScoreLoc.Y)
                    oScoreLoc.X = oRealSize.Width - lednScore.Width
                Else
                    picPicture.Location = _
                        New Point(oRealSize.Width - picPicture.Width, oScoreLoc.Y)
                End If
            End If

            lednScore.Location = oScoreLoc

        End With
    End Sub

    ''' <summary>
    ''' Returns the panel size needed for a given total height. Along the way it sets the LED's font
    ''' size, padding, spacing and maximum, the picture box size, and the name area's width and
    ''' height.
    ''' </summary>
    Private Function SizeControls(ByRef NewHeight As Long) As Size
        Dim oNewSize As New Size(0, 0)
        Dim lNameProportion As Long = 1

        'for any of the below calculations, a value of zero may result in a zero dimension
        '    in those cases, exit sub

        Dim lProportionTotal As Long
        If m_oPanelOptions Is Nothing OrElse _
                m_oPanelOptions.TeamNameLocation = TeamNameLocationEnum.None Then
            lProportionTotal = PROPORTION_SCORE
        Else
            ' Example: TeamNameHeight 50 gives a name share of 35 and a total of 5 + 70 + 35 =
            ' 110. With no name, the total is 70 and the score takes the whole height.
            lNameProportion = PROPORTION_SCORE * m_oPanelOptions.TeamNameHeight / 100
            lProportionTotal = PROPORTION_SPACING + PROPORTION_SCORE + lNameProportion
        End If

        Dim dblPaddingVert As Double
        If m_oPanelOptions IsNot Nothing Then
            dblPaddingVert = m_oPanelOptions.ScorePaddingVertical / 100
        End If

        Dim lScoreFontSize As Long
        ' Padding is added above and below, so the font shrinks by a factor of 1 + 2 × padding.
        ' Example: height 220, total 110 and padding 10 percent give 220 × 70/110 / 1.2, about
        ' 116.7, which is stored as 117.
        lScoreFontSize = NewHeight * (PROPORTION_SCORE / lProportionTotal) / (1 + 2 * dblPaddingVert)

        If m_oPanelOptions IsNot Nothing Then
            lednScore.PaddingHoriz = m_oPanelOptions.ScorePaddingHorizontal * lScoreFontSize / 100
            lednScore.PaddingVertical = lScoreFontSize * dblPaddingVert
            lednScore.Spacing = m_oPanelOptions.ScoreSpacingDigits * lScoreFontSize / 100
            lednScore.MaxValue = m_oPanelOptions.ScoreMaxValue
        End If

        lednScore.FontSize = lScoreFontSize
        oNewSize.Height += lednScore.Height
        oNewSize.Width += lednScore.Width

        If Not m_oPanelOptions Is Nothing AndAlso _
                m_oPanelOptions.TeamNameLocation <> TeamNameLocationEnum.None Then
            ' With the same numbers, the name area is 220 × 35/110 = 70 high and the gap adds 220
            ' × 5/110 = 10, on top of the LED's own height.
            m_oTeamNameArea.Height = NewHeight * (lNameProportion / lProportionTotal)
            oNewSize.Height += m_oTeamNameArea.Height + NewHeight * (PROPORTION_SPACING / lProportionTotal)
        End If

        If Not m_oPanelOptions Is Nothing AndAlso _
                m_oPanelOptions.TeamPictureLocation <> TeamPictureLocationEnum.None Then
            ' The picture is a square as tall as the LED, and the same spacing gap is added to the
            ' width beside it.
            Dim lScoreBoxHeight As Long = lednScore.Height
            picPicture.Size = New Size(lScoreBoxHeight, lScoreBoxHeight)
            oNewSize.Width += lScoreBoxHeight + NewHeight * (PROPORTION_SPACING / lProportionTotal)
        End If

        ' The name area spans the full width computed so far, including any picture.
        m_oTeamNameArea.Width = oNewSize.Width

        SizeControls = oNewSize
    End Function

    Public ReadOnly Property ScoreNumber() As MD.LED.LEDNumber Implements ITeamPanel.ScoreNumber
        Get
            ScoreNumber = lednScore
        End Get
    End Property
    Public Property TeamName() As String Implements ITeamPanel.TeamName
        Get
            TeamName = lblName.Text
        End Get
        Set(ByVal NewName As String)
            lblName.Text = NewName
        End Set
    End Property
    Public Property TeamPicture() As String Implements ITeamPanel.TeamPicture
        Get
            TeamPicture = picPicture.ImageLocation
        End Get
        Set(ByVal NewImage As String)
            picPicture.ImageLocation = NewImage
            ' On an empty path the displayed image is also cleared explicitly.
            If NewImage = "" Then picPicture.Image = Nothing
        End Set
    End Property

    Public Property TeamColor() As System.Drawing.Color Implements ITeamPanel.TeamColor
        Get
            TeamColor = m_oTeamColor
        End Get

        Set(ByVal Value As System.Drawing.Color)
            m_oTeamColor = Value
            ' The control is recolored at once, so the name picks up the new color when team
            ' colors are in use.
            ColorControls()
        End Set
    End Property

    ''' <summary>
    ''' The value comes only from whichever handler answers GetSortIndex through the ByRef argument;
    ''' with no handler attached it keeps its default.
    ''' </summary>
    Public ReadOnly Property SortIndex() As Long Implements ITeamPanel.SortIndex
        Get
            'zero triggers code to assume there is no assigned order
            '    a suitable default
            RaiseEvent GetSortIndex(Me, SortIndex)
        End Get
    End Property
    Public Event GetSortIndex(ByVal sender As Object, _
                      ByRef SortIndex As Long) Implements ITeamPanel.GetSortIndex

    Public Sub FitInAvailableSize(ByVal AvailableSize As Size) Implements ITeamPanel.FitInAvailableSize
        ' The new area is stored first, because MoveControls reads it.
        m_oAvailableSize = AvailableSize
        MoveControls()
    End Sub

    ''' <summary>
    ''' Copies another display panel's finished score, picture and name layout, so both panels show
    ''' identical sizing. An ITeamPanel of any other type leaves this panel untouched.
    ''' </summary>
    Public Sub MatchSizeToOtherPanel(ByRef OtherPanel As ITeamPanel) Implements ITeamPanel.MatchSizeToOtherPanel
        'HACK: this allows the internal objects of the other panel to be
        '           changed by this panel
        If Not TypeOf OtherPanel Is TeamPanelDisplay Then Exit Sub
        Dim otherTeamPanel As TeamPanelDisplay = DirectCast(OtherPanel, TeamPanelDisplay)

        With otherTeamPanel.ScoreNumber
            ScoreNumber.PaddingHoriz = .PaddingHoriz
            ScoreNumber.PaddingVertical = .PaddingVertical
            ScoreNumber.Spacing = .Spacing
            ScoreNumber.MaxValue = .MaxValue
            ScoreNumber.FontSize = .FontSize
            ScoreNumber.Location = .Location
        End With

        With otherTeamPanel.TeamPictureBox
            TeamPictureBox.Bounds = .Bounds
            TeamPictureBox.Visible = .Visible
        End With
        m_oTeamNameArea = otherTeamPanel.TeamNameArea
        ' An empty copied name area means the other panel had no name shown, so this panel hides
        ' its name too.
        If m_oTeamNameArea.Width = 0 OrElse m_oTeamNameArea.Height = 0 Then
            lblName.Visible = False
        Else
            FitTeamNameLabel()
            lblName.Visible = True
        End If

        'need to fit the margins in separately
        Me.Size = otherTeamPanel.Size
    End Sub

    Friend ReadOnly Property TeamPictureBox() As PictureBox
        Get
            Return picPicture
        End Get
    End Property
    Friend Property TeamNameArea() As Rectangle
        Get
            Return m_oTeamNameArea
        End Get
        Set(ByVal NewValue As Rectangle)
            m_oTeamNameArea = NewValue
        End Set
    End Property
    Public Property TeamNameFont() As System.Drawing.Font
        Get
            TeamNameFont = lblName.Font
        End Get
        Set(ByVal NewFont As System.Drawing.Font)
            lblName.Font = NewFont
            ' The label is only re-centered for the new font's size; the font size is not refitted
            ' here.
            PositionTeamNameLabel()
        End Set
    End Property

    ''' <summary>
    ''' This is the public way to refit the name, for example after its text changes, because the
    ''' TeamName setter does not refit.
    ''' </summary>
    Public Sub SizeForTeamName()
        FitTeamNameLabel()
    End Sub

    ''' <summary>
    ''' Binary search for the largest font size between 1 and the name area's height at which the
    ''' name still fits. If even size 1 does not fit, 1 is used anyway.
    ''' </summary>
    Private Sub FitTeamNameLabel()
        Dim truePlace As Long
        Dim highPlace As Long = m_oTeamNameArea.Height
        Dim lowPlace As Long = 1

        If TeamNameFitsInArea(highPlace) Then
            truePlace = highPlace
        ElseIf TeamNameFitsInArea(lowPlace) Then
            'true place already set to zero
        Else
            truePlace = lowPlace
        End If

        ' lowPlace always fits and highPlace does not, and each round halves the gap until they
        ' are one apart. Example: for a height of 40 where 40 fails, if 20 fits and 30 does not,
        ' the range narrows from 1–40 to 20–40 to 20–30, and so on.
        While truePlace = 0
            If highPlace - lowPlace < 2 Then
                If TeamNameFitsInArea(highPlace) Then
                    truePlace = highPlace
                Else
                    truePlace = lowPlace
                End If
            End If

            Dim midPlace As Long = (highPlace + lowPlace) \ 2
            If TeamNameFitsInArea(midPlace) Then
                lowPlace = midPlace
            Else
                highPlace = midPlace
            End If
        End While

        lblName.Font = GetTeamNameFont(lblName.Font, truePlace)
        PositionTeamNameLabel()
    End Sub

    ''' <summary>
    ''' Trial sizes are measured on the separate test label, so the visible label keeps its font
    ''' during the search. A size fits only when both the test label's width and height stay inside
    ''' the name area.
    ''' </summary>
    Private Function TeamNameFitsInArea(ByVal CurSize As Single) As Boolean
        lblNameTest.Text = lblName.Text
        lblNameTest.Font = GetTeamNameFont(lblNameTest.Font, CurSize)

        'width fits if lblnamTest.width <= myWidth
        If lblNameTest.Width > m_oTeamNameArea.Width Then Return False
        'height fits if lblnameTest.height <= myHeight
        If lblNameTest.Height > m_oTeamNameArea.Height Then Return False

        Return True
    End Function
    ''' <summary>
    ''' When options are set, their name font replaces the passed font as the base, and
    ''' GetAdjustedFont's result at NewSize is returned.
    ''' </summary>
    Private Function GetTeamNameFont(ByVal CurrentFont As Font, ByVal NewSize As Single) As Font
        Dim oNewFont As Font = CurrentFont
        If Not m_oPanelOptions Is Nothing Then
            oNewFont = m_oPanelOptions.TeamNameFont
        End If
        Return CType(GetAdjustedFont(oNewFont, NewSize), Font)
    End Function
    Private Sub PositionTeamNameLabel()
        ' Centers the label in the name area using integer division. A 150-wide label in a
        ' 200-wide area at left 0 lands at X 25, and a label wider than the area gets a negative
        ' offset.
        lblName.Location = New Point(m_oTeamNameArea.Left + _
            (m_oTeamNameArea.Width - lblName.Width) \ 2, _
            m_oTeamNameArea.Top + ((m_oTeamNameArea.Height - lblName.Height) \ 2))
    End Sub
#End Region
End Class
End Namespace
