' Stand-in for the maker's library (GALRARIX.Options.KeyTransfer): ties KeySelects to key options.
Namespace GALRARIX.Options
    ''' <summary>
    ''' Every KeyChanged of an added KeySelect is written to the store. On KeyChanging a disallowed
    ''' key is cancelled; a key held by another added KeySelect, or by a holder that KeyInUseCheck
    ''' returns, asks "Do you want to grab the key from NAME?": Yes sets the holder's KeyCode to
    ''' Keys.None, No cancels. Keys.None never clashes.
    ''' </summary>
    Public Class KeyTransfer
        Public Event KeyInUseCheck(ByVal sender As KeyTransfer, ByVal Requestor As KeySelect, ByVal NewKey As Keys, ByRef KeyUser As IKeyUser)

        Private m_oStore As OptionStore
        ''' <summary>Each added selector and its option name.</summary>
        Private m_oSelects As New Dictionary(Of KeySelect, String)

        Public Sub New(ByRef Store As OptionStore)
            m_oStore = Store
        End Sub
        Public Sub AddKeySelect(ByRef TheKeySelect As KeySelect, ByVal OptionName As String)
            m_oSelects(TheKeySelect) = OptionName
            AddHandler TheKeySelect.KeyChanging, AddressOf Me.KeySelect_KeyChanging
            AddHandler TheKeySelect.KeyChanged, AddressOf Me.KeySelect_KeyChanged
        End Sub
        ''' <summary>Group "" means every added selector.</summary>
        Public Sub LoadFromStore(Optional ByVal GroupName As String = "")
            For Each oPair As KeyValuePair(Of KeySelect, String) In m_oSelects
                If GroupName = "" OrElse m_oStore.KeyGroupName(oPair.Value) = GroupName Then
                    oPair.Key.KeyCode = m_oStore.Key(oPair.Value)
                End If
            Next
        End Sub
        ''' <summary>Writes each option's default to the store, then shows it.</summary>
        Public Sub LoadFromDefaults(Optional ByVal GroupName As String = "")
            For Each oPair As KeyValuePair(Of KeySelect, String) In m_oSelects
                If GroupName = "" OrElse m_oStore.KeyGroupName(oPair.Value) = GroupName Then
                    m_oStore.Key(oPair.Value) = m_oStore.KeyDefault(oPair.Value)
                End If
            Next
            Me.LoadFromStore(GroupName)
        End Sub
        ''' <summary>The added KeySelect holding TheKey, or Nothing (also for Keys.None).</summary>
        Public Function GetKeyUser(ByVal TheKey As Keys, Optional ByVal GroupName As String = "") As IKeyUser
            If TheKey = Keys.None Then Return Nothing
            For Each oPair As KeyValuePair(Of KeySelect, String) In m_oSelects
                If oPair.Key.KeyCode = TheKey AndAlso (GroupName = "" OrElse m_oStore.KeyGroupName(oPair.Value) = GroupName) Then
                    Return oPair.Key
                End If
            Next
            Return Nothing
        End Function

        Private Sub KeySelect_KeyChanging(ByRef sender As KeySelect, ByVal NewKey As Keys, ByRef Cancel As Boolean)
            If NewKey = Keys.None Then Exit Sub
            If m_oStore.KeyIsDisallowed(NewKey) Then
                Cancel = True
                Exit Sub
            End If
            Dim oHolder As IKeyUser = Nothing
            For Each oSelect As KeySelect In m_oSelects.Keys
                If oSelect IsNot sender AndAlso oSelect.KeyCode = NewKey Then
                    oHolder = oSelect
                    Exit For
                End If
            Next
            If oHolder Is Nothing Then RaiseEvent KeyInUseCheck(Me, sender, NewKey, oHolder)
            If oHolder Is Nothing Then Exit Sub
            If MsgBox("Do you want to grab the key from " & oHolder.KeyName & "?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                oHolder.KeyCode = Keys.None
            Else
                Cancel = True
            End If
        End Sub

        Private Sub KeySelect_KeyChanged(ByRef sender As KeySelect, ByVal NewKey As Keys)
            m_oStore.Key(m_oSelects(sender)) = NewKey
        End Sub
    End Class
End Namespace
