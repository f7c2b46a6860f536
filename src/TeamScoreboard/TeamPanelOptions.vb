' Holds a team panel's layout and color settings. TeamNameHeight is a percentage of the score
' height, and the score padding and digit spacing are percentages of the score font size.
Imports System.Drawing

Namespace TeamScoreboard
Friend Class TeamPanelOptions
    Public TeamPictureLocation As TeamPictureLocationEnum
    Public TeamNameLocation As TeamNameLocationEnum
    Public TeamNameHeight As Long
    Public TeamNameFont As Font

    Public ScoreMaxValue As Long
    Public ScorePaddingHorizontal As Long
    Public ScorePaddingVertical As Long
    Public ScoreSpacingDigits As Long

    Public ColorBack As Color
    Public ColorNumberBack As Color
    Public ColorScore As Color
    Public ColorText As Color
    Public UseTeamColors As Boolean

End Class
End Namespace
