' Stand-in for the maker's library (GALRARIX.Options.ColorTransfer): ties ColorSelects to color options.
Namespace GALRARIX.Options
    ''' <summary>Every change of an added ColorSelect is written to the store's Color option.</summary>
    Public Class ColorTransfer
        Private m_oStore As OptionStore
        ''' <summary>Each added selector and its option name.</summary>
        Private m_oSelects As New Dictionary(Of ColorSelect, String)

        Public Sub New(ByRef Store As OptionStore)
            m_oStore = Store
        End Sub
        Public Sub AddColorSelect(ByRef TheColorSelect As ColorSelect, ByVal OptionName As String)
            m_oSelects(TheColorSelect) = OptionName
            AddHandler TheColorSelect.SelectedColorChanged, AddressOf Me.ColorSelect_SelectedColorChanged
        End Sub
        ''' <summary>Group "" means every added selector.</summary>
        Public Sub LoadFromStore(Optional ByVal GroupName As String = "")
            For Each oPair As KeyValuePair(Of ColorSelect, String) In m_oSelects
                If GroupName = "" OrElse m_oStore.ColorGroupName(oPair.Value) = GroupName Then
                    oPair.Key.SelectedColor = m_oStore.Color(oPair.Value)
                End If
            Next
        End Sub
        ''' <summary>Writes each option's default to the store, then shows it.</summary>
        Public Sub LoadFromDefaults(Optional ByVal GroupName As String = "")
            For Each oPair As KeyValuePair(Of ColorSelect, String) In m_oSelects
                If GroupName = "" OrElse m_oStore.ColorGroupName(oPair.Value) = GroupName Then
                    m_oStore.Color(oPair.Value) = m_oStore.ColorDefault(oPair.Value)
                End If
            Next
            Me.LoadFromStore(GroupName)
        End Sub

        Private Sub ColorSelect_SelectedColorChanged(ByRef sender As ColorSelect, ByVal NewColor As Color)
            m_oStore.Color(m_oSelects(sender)) = NewColor
        End Sub
    End Class
End Namespace
