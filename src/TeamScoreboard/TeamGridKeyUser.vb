' Lets one row of a team grid act as a key user, so a key assignment is read and written through
' the row's cells. The key code is stored as a Keys value in a storage column, and a second
' display column holds its text form. After each assignment the row is passed to a callback so the
' owner can react.
Namespace TeamScoreboard
Friend Class TeamGridKeyUser
    Implements MD.Options.IKeyUser

    ''' <summary>
    ''' The row and both column names are used directly as cell indexes, so KeyCode works only if
    ''' they match real columns of the grid.
    ''' </summary>
    Public Sub New(ByVal TheTeamRow As DataGridViewRow, ByVal TheStorageColumnName As String, _
                   ByVal TheDisplayColumnName As String, ByVal TheKeyName As String, _
                   ByVal TheGridChangedDelegate As GridChangedDelegate)
        m_oTeamRow = TheTeamRow
        m_sStorageColumnName = TheStorageColumnName
        m_sDisplayColumnName = TheDisplayColumnName
        m_sKeyName = TheKeyName
        m_oGridChangedDelegate = TheGridChangedDelegate
    End Sub

    Private m_oTeamRow As DataGridViewRow
    Public ReadOnly Property TeamRow() As DataGridViewRow
        Get
            Return m_oTeamRow
        End Get
    End Property

    Private m_sStorageColumnName As String
    Private m_sDisplayColumnName As String
    Public Property KeyCode() As Keys Implements MD.Options.IKeyUser.KeyCode
        Get
            ' The storage cell holds the raw Keys value written by the setter, so this cast
            ' reverses that write.
            Return CType(m_oTeamRow.Cells(m_sStorageColumnName).Value, Keys)
        End Get

        Set(ByVal Value As Keys)
            ' Both cells are written before the callback runs, so the callback sees the stored
            ' value and its display text already in agreement.
            m_oTeamRow.Cells(m_sStorageColumnName).Value = Value
            m_oTeamRow.Cells(m_sDisplayColumnName).Value = _
                MD.Common.CommonFunctions.KeyCodeToStr(Value)

            ' The callback is optional; with no delegate the cells are still updated, only the
            ' notification is skipped.
            If Not m_oGridChangedDelegate Is Nothing Then
                m_oGridChangedDelegate(Me, m_oTeamRow)
            End If
        End Set
    End Property

    Private m_sKeyName As String
    Public Property KeyName() As String Implements MD.Options.IKeyUser.KeyName
        Get
            Return m_sKeyName
        End Get

        Set(ByVal Value As String)
            m_sKeyName = Value
        End Set
    End Property

    Public Delegate Sub GridChangedDelegate(ByVal sender As TeamGridKeyUser, _
                                            ByVal TheRow As DataGridViewRow)
    Private m_oGridChangedDelegate As GridChangedDelegate
End Class
End Namespace
