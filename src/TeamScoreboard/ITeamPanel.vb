Namespace TeamScoreboard
''' <summary>
''' One team's panel on a window; TeamPanelHandler keeps every panel of a team in step.
''' </summary>
Friend Interface ITeamPanel
    ReadOnly Property ScoreNumber() As MD.LED.LEDNumber
    Property TeamName() As String
    Property TeamPicture() As String
    Property TeamColor() As System.Drawing.Color
    ReadOnly Property SortIndex() As Long
    Event GetSortIndex(ByVal sender As Object, ByRef SortIndex As Long)
    Sub FitInAvailableSize(ByVal AvailableSize As Size)
    Sub MatchSizeToOtherPanel(ByRef OtherPanel As ITeamPanel)
End Interface
End Namespace
