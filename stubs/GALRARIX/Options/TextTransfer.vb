' Stand-in for the maker's library (GALRARIX.Options.TextTransfer): ties TextSelects to text options.
Namespace GALRARIX.Options
    ''' <summary>Every change of an added TextSelect is written to the store's Text option.</summary>
    Public Class TextTransfer
        Private m_oStore As OptionStore
        ''' <summary>Each added selector and its option name.</summary>
        Private m_oSelects As New Dictionary(Of TextSelect, String)

        Public Sub New(ByRef Store As OptionStore)
            m_oStore = Store
        End Sub
        Public Sub AddTextSelect(ByRef TheTextSelect As TextSelect, ByVal OptionName As String)
            m_oSelects(TheTextSelect) = OptionName
            AddHandler TheTextSelect.SelectedTextChanged, AddressOf Me.TextSelect_SelectedTextChanged
        End Sub
        ''' <summary>Group "" means every added selector.</summary>
        Public Sub LoadFromStore(Optional ByVal GroupName As String = "")
            For Each oPair As KeyValuePair(Of TextSelect, String) In m_oSelects
                If GroupName = "" OrElse m_oStore.TextGroupName(oPair.Value) = GroupName Then
                    oPair.Key.SelectedText = m_oStore.Text(oPair.Value)
                End If
            Next
        End Sub
        ''' <summary>Writes each option's default to the store, then shows it.</summary>
        Public Sub LoadFromDefaults(Optional ByVal GroupName As String = "")
            For Each oPair As KeyValuePair(Of TextSelect, String) In m_oSelects
                If GroupName = "" OrElse m_oStore.TextGroupName(oPair.Value) = GroupName Then
                    m_oStore.Text(oPair.Value) = m_oStore.TextDefault(oPair.Value)
                End If
            Next
            Me.LoadFromStore(GroupName)
        End Sub

        Private Sub TextSelect_SelectedTextChanged(ByRef sender As TextSelect, ByVal NewText As String)
            m_oStore.Text(m_oSelects(sender)) = NewText
        End Sub
    End Class
End Namespace
