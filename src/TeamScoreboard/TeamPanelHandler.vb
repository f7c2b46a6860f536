' Ties one team to a score number handler and to any number of panels that display it. Adding a
' panel pushes the team's name, picture and color into it and registers its LED with the handler,
' so every panel shows the same score. Each panel's sort-index requests are answered from this
' object's SortIndex, and its score key presses are forwarded as ScoreKeyDown. Score changes from
' the handler are written back into the team, and replacing the team or the handler brings every
' registered panel up to date.
Namespace TeamScoreboard
Friend Class TeamPanelHandler
#Region "Members"
    Private m_oTeam As Team
    Private m_sTeamName As String
    Private m_sTeamPicture As String
    ''' <summary>
    ''' This is a VB Collection indexed from 1, and panels in it are matched by reference.
    ''' </summary>
    Private m_oPanels As New Collection 'of ITeamPanel
    ''' <summary>
    ''' The field is declared WithEvents so that ValueChanged is handled below. Assigning a new
    ''' handler to it moves that subscription to the new object.
    ''' </summary>
    Private WithEvents m_oTeamScoreHandler As MD.Handlers.NumberHandler

    Private m_lSortIndex As Long
#End Region

#Region "Events"
    Public Event ScoreKeyDown(ByVal sender As Object, _
            ByVal e As System.Windows.Forms.KeyEventArgs)
#End Region

#Region "Construction/Destruction"
    Public Sub New(ByRef TheTeam As Team, _
                ByRef TeamScoreHandler As MD.Handlers.NumberHandler)
        m_oTeam = TheTeam
        m_oTeamScoreHandler = TeamScoreHandler
    End Sub
#End Region

#Region "Interface"
    ''' <summary>
    ''' A panel added twice is stored twice and gets its event handlers attached twice. RemovePanel
    ''' is the way to detach a panel's LED and events.
    ''' </summary>
    Public Sub AddPanel(ByRef ThePanel As ITeamPanel)
        'give new panel the team info
        With ThePanel
            .TeamName = m_oTeam.Name
            .TeamPicture = m_oTeam.Picture
            .TeamColor = m_oTeam.TeamColor
        End With

        'set up new panel 
        'add panel to list
        m_oPanels.Add(ThePanel)
        'make sure the panel is keeping track of the team's score number
        m_oTeamScoreHandler.AddLEDNumber(ThePanel.ScoreNumber)

        AddHandler ThePanel.GetSortIndex, AddressOf GetSortIndex
        AddHandler ThePanel.ScoreNumber.KeyDown, AddressOf Score_KeyDown
    End Sub
    Public Sub RemovePanel(ByRef ThePanel As ITeamPanel)
        ' Only the first matching panel is removed. Exiting right away also stops the loop from
        ' indexing past the end of the now shorter collection.
        For nPanel As Integer = 1 To m_oPanels.Count
            If m_oPanels(nPanel) Is ThePanel Then
                'remove panel from internal list
                m_oPanels.Remove(nPanel)
                'make sure panel ISN'T updated anymore
                m_oTeamScoreHandler.RemoveLEDNumber(ThePanel.ScoreNumber)

                RemoveHandler ThePanel.GetSortIndex, AddressOf GetSortIndex
                RemoveHandler ThePanel.ScoreNumber.KeyDown, AddressOf Score_KeyDown
                Exit Sub
            End If
        Next
    End Sub
    Public Function ContainsPanel(ByRef ThePanel As ITeamPanel) As Boolean
        For Each oPanel As ITeamPanel In m_oPanels
            If oPanel Is ThePanel Then Return True
        Next
        Return False
    End Function

    Public Property Score() As String
        Get
            Return m_oTeamScoreHandler.Value
        End Get

        Set(ByVal Value As String)
            m_oTeamScoreHandler.Value = Value
        End Set
    End Property
    Public Property TeamInfo() As Team
        Get
            Return m_oTeam
        End Get

        Set(ByVal Value As Team)
            ' Every registered panel is refreshed from the new team before its score is pushed
            ' into the handler.
            m_oTeam = Value
            For Each oPanel As ITeamPanel In m_oPanels
                oPanel.TeamName = m_oTeam.Name
                oPanel.TeamPicture = m_oTeam.Picture
                oPanel.TeamColor = m_oTeam.TeamColor
            Next
            m_oTeamScoreHandler.Value = m_oTeam.Score
        End Set
    End Property
    Public Property ScoreHandler() As MD.Handlers.NumberHandler
        Get
            Return m_oTeamScoreHandler
        End Get
        Set(ByVal NewScoreHandler As MD.Handlers.NumberHandler)
            ' A Nothing handler is ignored, so the current handler and its panel registrations
            ' stay as they are.
            If NewScoreHandler Is Nothing Then Exit Property

            'make sure new score handler is in sync
            NewScoreHandler.Value = m_oTeamScoreHandler.Value
            'swap scorehandlers (first, the panels)
            For Each oPanel As ITeamPanel In m_oPanels
                'make sure a panel can only be connected ONE score handler at a time
                m_oTeamScoreHandler.RemoveLEDNumber(oPanel.ScoreNumber)
                ' Each LED is registered with exactly one handler at a time, so the old handler no
                ' longer drives panels it has handed over.
                NewScoreHandler.AddLEDNumber(oPanel.ScoreNumber)
            Next

            'then, swap our own score handler
            m_oTeamScoreHandler = NewScoreHandler
        End Set
    End Property

    Public Property SortIndex() As Long
        Get
            Return m_lSortIndex
        End Get
        Set(ByVal NewSortIndex As Long)
            m_lSortIndex = NewSortIndex
        End Set
    End Property
    ''' <summary>
    ''' Answers each panel's GetSortIndex event, so every panel of this team reports the same sort
    ''' index.
    ''' </summary>
    Private Sub GetSortIndex(ByVal sender As Object, _
                              ByRef SortIndex As Long)
        SortIndex = m_lSortIndex
    End Sub
#End Region

    ''' <summary>
    ''' This handler, not the LED, is passed on as sender, so listeners can tell which team the key
    ''' press belongs to.
    ''' </summary>
    Private Sub Score_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        RaiseEvent ScoreKeyDown(Me, e)
    End Sub

    Private Sub m_oTeamScoreHandler_ValueChanged(ByVal NewValue As String, _
                                                ByVal Reason As _
                                                MD.Handlers.NumberHandler.ValueChangedReason) _
                                                Handles m_oTeamScoreHandler.ValueChanged
        ' The team's stored score follows every handler value change, whatever the reason for it.
        m_oTeam.Score = NewValue
    End Sub
End Class
End Namespace
