' Stand-in for the maker's library (GALRARIX.Options.PictureTransfer): ties PictureSelects to picture options.
Namespace GALRARIX.Options
    ''' <summary>Every change of an added PictureSelect is written to the store's Picture option.</summary>
    Public Class PictureTransfer
        Private m_oStore As OptionStore
        ''' <summary>Each added selector and its option name.</summary>
        Private m_oSelects As New Dictionary(Of PictureSelect, String)

        Public Sub New(ByRef Store As OptionStore)
            m_oStore = Store
        End Sub
        Public Sub AddPictureSelect(ByRef ThePictureSelect As PictureSelect, ByVal OptionName As String)
            m_oSelects(ThePictureSelect) = OptionName
            AddHandler ThePictureSelect.PictureChanged, AddressOf Me.PictureSelect_PictureChanged
        End Sub
        ''' <summary>Group "" means every added selector.</summary>
        Public Sub LoadFromStore(Optional ByVal GroupName As String = "")
            For Each oPair As KeyValuePair(Of PictureSelect, String) In m_oSelects
                If GroupName = "" OrElse m_oStore.PictureGroupName(oPair.Value) = GroupName Then
                    oPair.Key.Picture = m_oStore.Picture(oPair.Value)
                End If
            Next
        End Sub
        ''' <summary>Writes each option's default to the store, then shows it.</summary>
        Public Sub LoadFromDefaults(Optional ByVal GroupName As String = "")
            For Each oPair As KeyValuePair(Of PictureSelect, String) In m_oSelects
                If GroupName = "" OrElse m_oStore.PictureGroupName(oPair.Value) = GroupName Then
                    m_oStore.Picture(oPair.Value) = m_oStore.PictureDefault(oPair.Value)
                End If
            Next
            Me.LoadFromStore(GroupName)
        End Sub

        Private Sub PictureSelect_PictureChanged(ByRef sender As PictureSelect, ByVal NewPicture As String)
            m_oStore.Picture(m_oSelects(sender)) = NewPicture
        End Sub
    End Class
End Namespace
