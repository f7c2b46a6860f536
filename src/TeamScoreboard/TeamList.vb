' Keeps an ordered, one-based list of teams plus a shared team-colour flag, and saves and restores
' both as XML. TeamList.ToXML writes a Teams element with a UseTeamColors attribute, and each Team
' writes its own Team element inside it. TeamList.FromXML reads the attribute back, then hands
' each Team element to a new Team through a subtree reader. The stream methods wrap these calls in
' fragment-level readers and writers. Clone and Copy make deep copies by writing to a memory
' stream and reading it back, with scores carried only when IncludeScore is True.
Imports System.Xml

Namespace TeamScoreboard
Class TeamList
    Implements IEnumerable
    ''' <summary>
    ''' This is a VB Collection, so indexes run from 1 to Count, the range IndexValid checks.
    ''' </summary>
    Private m_oTeams As New Collection
    Private m_UseTeamColors As Boolean = False

#Region "Team List XML Tags"
    Private Const XML_ELEMENT_TEAMS As String = "Teams"
    Private Const XML_ELEMENT_TEAM As String = "Team"
    Private Const XML_ATTRIBUTE_USE_TEAM_COLORS As String = "UseTeamColors"
#End Region

    Public Sub Add(ByRef TheTeam As Team)
        m_oTeams.Add(TheTeam)
    End Sub

    Public Sub Remove(ByVal Index As Integer)
        ' An out-of-range index is ignored rather than raising.
        If Not IndexValid(Index) Then Exit Sub
        m_oTeams.Remove(Index)
    End Sub

    Public ReadOnly Property Count() As Integer
        Get
            Return m_oTeams.Count
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal Index As Integer) As Team
        Get
            ' An index outside 1..Count returns Nothing instead of raising.
            If Not IndexValid(Index) Then Return Nothing
            Return m_oTeams.Item(Index)
        End Get
    End Property

    Private Function IndexValid(ByVal Index As Integer) As Boolean
        If Index < 1 Then Return False
        If Index > m_oTeams.Count Then Return False
        Return True
    End Function

    Public Sub Clear()
        m_oTeams.Clear()
    End Sub

    Public Property UseTeamColors() As Boolean
        Get
            Return m_UseTeamColors
        End Get
        Set(ByVal Value As Boolean)
            m_UseTeamColors = Value
        End Set
    End Property

    ''' <summary>
    ''' A deep copy through an XML round trip, so the clone shares no Team objects with this list.
    ''' Without IncludeScore the copied scores come back as "0".
    ''' </summary>
    Public Function Clone(Optional ByVal IncludeScore As Boolean = False) As TeamList
        Clone = New TeamList
        Clone.Copy(Me, IncludeScore)
    End Function

    Public Sub Copy(ByRef TeamListToCopyFrom As TeamList, Optional ByVal IncludeScore As Boolean = False)
        Dim TheStream As IO.Stream = New IO.MemoryStream
        ' The source is serialised before Me.Clear, so Copy(Me) still works: the data is already
        ' in the stream when the list is emptied.
        TeamListToCopyFrom.ToXMLStream(TheStream, IncludeScore)
        ' Rewinds the stream for reading. The stream is still open because
        ' XmlWriterSettings.CloseOutput defaults to False.
        TheStream.Position = 0
        ' FromXML appends to the list, so the list is emptied first.
        Me.Clear()
        Me.FromXMLStream(TheStream)
    End Sub

    Public Sub ToXMLStream(ByRef TheStream As IO.Stream, Optional ByVal IncludeScore As Boolean = False)
        Dim XMLSettings As XmlWriterSettings = New XmlWriterSettings
        If TheStream Is Nothing Then Exit Sub
        ' Fragment conformance writes the Teams element without a document declaration, and
        ' FromXMLStream reads it back with the same setting.
        XMLSettings.ConformanceLevel = ConformanceLevel.Fragment
        XMLSettings.Indent = True
        Dim Writer As XmlWriter = XmlWriter.Create(TheStream, XMLSettings)
        Me.ToXML(Writer, IncludeScore)
        ' Closing flushes the buffered XML into the stream.
        Writer.Close()
    End Sub

    Public Function FromXMLStream(ByRef TheStream As IO.Stream) As Boolean
        Dim XMLSettings As XmlReaderSettings = New XmlReaderSettings
        ' A Nothing stream returns False without reading anything.
        If TheStream Is Nothing Then Return False
        XMLSettings.ConformanceLevel = ConformanceLevel.Fragment
        Dim Reader As XmlReader = XmlReader.Create(TheStream, XMLSettings)
        FromXMLStream = FromXML(Reader)
        Reader.Close()
    End Function

    Public Sub ToXML(ByRef Writer As XmlWriter, Optional ByVal IncludeScore As Boolean = False)
        Dim oTeam As Team
        Writer.WriteStartElement(XML_ELEMENT_TEAMS)
        ' The Boolean is converted to the string "True" or "False", which Boolean.TryParse in
        ' FromXML accepts.
        Writer.WriteAttributeString(XML_ATTRIBUTE_USE_TEAM_COLORS, m_UseTeamColors)
        For Each oTeam In m_oTeams
            oTeam.ToXML(Writer, IncludeScore)
        Next
        Writer.WriteEndElement()
    End Sub

    ''' <summary>
    ''' Appends to the current list. If the reader is not on a Teams element nothing changes and the
    ''' result is still True. An XmlException returns False, and teams already read stay in the
    ''' list.
    ''' </summary>
    Public Function FromXML(ByRef Reader As XmlReader) As Boolean
        Dim UseTeamColorsValid As Boolean = False
        Dim UseTeamColorsReadback As String
        Dim SubTreeReader As XmlReader
        Dim TheTeam As Team
        Try
            If Reader.IsStartElement(XML_ELEMENT_TEAMS) Then
                UseTeamColorsReadback = Reader.GetAttribute(XML_ATTRIBUTE_USE_TEAM_COLORS)
                ' A missing or unparsable attribute turns team colours off rather than failing the
                ' load.
                If Boolean.TryParse(UseTeamColorsReadback, UseTeamColorsValid) Then
                    m_UseTeamColors = UseTeamColorsValid
                Else
                    m_UseTeamColors = False
                End If
                Reader.Read()
                ' The loop runs to the end of the input, not just to the end of Teams. Every node
                ' that is not a Team element is stepped over with one Read.
                While Not Reader.EOF
                    If Reader.IsStartElement(XML_ELEMENT_TEAM) Then
                        ' The subtree reader confines Team.FromXML to this element. Once it is
                        ' closed, the outer reader sits on the Team end tag, which ReadEndElement
                        ' consumes.
                        SubTreeReader = Reader.ReadSubtree
                        TheTeam = New Team
                        TheTeam.FromXML(SubTreeReader)
                        SubTreeReader.Close()
                        Me.Add(TheTeam)
                        Reader.ReadEndElement()
                    Else
                        Reader.Read()
                    End If
                End While
            End If
        Catch ex As System.Xml.XmlException
            Return False
        End Try
        Return True
    End Function

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        GetEnumerator = m_oTeams.GetEnumerator()
    End Function

End Class

''' <summary>
''' Holds one team's settings and score, serialised as a Team element with one child element per
''' field.
''' </summary>
Class Team
    Private m_Use As Boolean = True
    Private m_sName As String = ""
    Private m_sPicture As String = ""
    ''' <summary>
    ''' Nothing until it is set. FromXML resets it to "0" so that a Team element without a Score
    ''' element reads back as zero.
    ''' </summary>
    Private m_sScore As String = Nothing
    Private m_lBuzzInKey As Keys = System.Windows.Forms.Keys.None
    Private m_sBuzzInSound As String = ""
    Private m_oTeamColor As Color = TeamColorDefault

#Region "Team XML Tags"
    Private Const XML_ELEMENT_TEAM As String = "Team"
    Private Const XML_ELEMENT_USE As String = "Use"
    Private Const XML_ELEMENT_NAME As String = "Name"
    Private Const XML_ELEMENT_PICTURE As String = "Picture"
    Private Const XML_ELEMENT_SCORE As String = "Score"
    Private Const XML_ELEMENT_BUZZ_IN_KEY As String = "BuzzInKey"
    Private Const XML_ELEMENT_BUZZ_IN_SOUND As String = "BuzzInSound"
    Private Const XML_ELEMENT_TEAM_COLOR As String = "TeamColor"
#End Region

    Public Property Use() As Boolean
        Get
            Return m_Use
        End Get
        Set(ByVal Value As Boolean)
            m_Use = Value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return m_sName
        End Get
        Set(ByVal Value As String)
            m_sName = Value
        End Set
    End Property

    Public Property Picture() As String
        Get
            Return m_sPicture
        End Get
        Set(ByVal Value As String)
            m_sPicture = Value
        End Set
    End Property

    Public Property Score() As String
        Get
            Return m_sScore
        End Get
        Set(ByVal Value As String)
            m_sScore = Value
        End Set
    End Property

    Public Property BuzzInKey() As Keys
        Get
            Return m_lBuzzInKey
        End Get
        Set(ByVal Value As Keys)
            m_lBuzzInKey = Value
        End Set
    End Property

    Public Property BuzzInSound() As String
        Get
            Return m_sBuzzInSound
        End Get
        Set(ByVal Value As String)
            m_sBuzzInSound = Value
        End Set
    End Property

    Public Property TeamColor() As Color
        Get
            Return m_oTeamColor
        End Get
        Set(ByVal Value As Color)
            m_oTeamColor = Value
        End Set
    End Property

    Public Shared ReadOnly Property TeamColorDefault() As Color
        Get
            Return Color.White
        End Get
    End Property

    Public ReadOnly Property IsEmpty As Boolean
        Get
            ' True only when Use is False and every field other than Score is blank. A new Team is
            ' never empty, because Use starts True and the colour starts white.
            If m_Use Then Return False
            If m_sName <> "" Then Return False
            If m_sPicture <> "" Then Return False
            If m_lBuzzInKey <> Keys.None Then Return False
            If m_sBuzzInSound <> "" Then Return False
            If m_oTeamColor <> Color.Empty Then Return False
            Return True
        End Get
    End Property

    Public Sub ToXML(ByRef Writer As XmlWriter, Optional ByVal IncludeScore As Boolean = False)
        With Writer
            .WriteStartElement(XML_ELEMENT_TEAM)
            .WriteStartElement(XML_ELEMENT_USE) : .WriteValue(m_Use) : .WriteEndElement()
            .WriteElementString(XML_ELEMENT_NAME, m_sName)
            .WriteElementString(XML_ELEMENT_PICTURE, m_sPicture)
            ' The key is stored as its integer value, which Enum.Parse in FromXML accepts as a
            ' numeric string.
            .WriteStartElement(XML_ELEMENT_BUZZ_IN_KEY) : .WriteValue(CType(m_lBuzzInKey, Integer)) : .WriteEndElement()
            .WriteElementString(XML_ELEMENT_BUZZ_IN_SOUND, m_sBuzzInSound)
            ' The colour is stored as a signed 32-bit ARGB value and rebuilt with Color.FromArgb.
            .WriteStartElement(XML_ELEMENT_TEAM_COLOR) : .WriteValue(CType(m_oTeamColor.ToArgb, Integer)) : .WriteEndElement()
            ' The score is written last and only on request. Lists saved without it read back with
            ' the score "0".
            If IncludeScore = True Then
                .WriteElementString(XML_ELEMENT_SCORE, m_sScore)
            End If
            Writer.WriteEndElement()
        End With
    End Sub

    Public Sub FromXML(ByRef Reader As XmlReader)
        Dim BuzzInKeyReadback As String
        If Reader.IsStartElement(XML_ELEMENT_TEAM) Then
            ' Implicit conversion makes this the string "0", which remains the score if no Score
            ' element follows.
            m_sScore = 0
            Reader.Read()
            ' Reads until the reader ends, which is the end of this Team element when called with
            ' TeamList.FromXML's subtree reader.
            While Not Reader.EOF
                If Reader.IsStartElement() Then
                    ' Each ReadElementContentAs call consumes the whole element and moves on, so
                    ' these branches need no separate Read.
                    Select Case Reader.Name
                        Case XML_ELEMENT_USE
                            m_Use = Reader.ReadElementContentAsBoolean()

                        Case XML_ELEMENT_NAME
                            m_sName = Reader.ReadElementContentAsString()

                        Case XML_ELEMENT_PICTURE
                            m_sPicture = Reader.ReadElementContentAsString()

                        Case XML_ELEMENT_BUZZ_IN_KEY
                            BuzzInKeyReadback = Reader.ReadElementContentAsString()
                            Try
                                ' Accepts either a Keys name or its number. Anything else falls
                                ' back to Keys.None rather than failing the load.
                                m_lBuzzInKey = System.Enum.Parse(GetType(Keys), BuzzInKeyReadback)
                            Catch ex As Exception
                                m_lBuzzInKey = Keys.None
                            End Try

                        Case XML_ELEMENT_BUZZ_IN_SOUND
                            m_sBuzzInSound = Reader.ReadElementContentAsString()

                        Case XML_ELEMENT_TEAM_COLOR
                            ' Content that is not an integer raises XmlException, which reaches
                            ' the Catch in TeamList.FromXML and makes it return False.
                            m_oTeamColor = Color.FromArgb(Reader.ReadElementContentAsInt())

                        Case XML_ELEMENT_SCORE
                            m_sScore = Reader.ReadElementContentAsString()

                        Case Else
                            ' Unknown elements are skipped whole, children included.
                            Reader.Skip()
                    End Select
                Else
                    Reader.Read()
                End If
            End While
        End If
    End Sub

End Class
End Namespace
