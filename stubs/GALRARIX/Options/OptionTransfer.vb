' Stand-in for the maker's library: what KeyTransfer, ColorTransfer, PictureTransfer and
' TextTransfer share: each added selector tied to one option of the transfer's kind in the store.
Namespace GALRARIX.Options
    Public MustInherit Class OptionTransfer(Of TSelect)
        Protected ReadOnly Store As OptionStore
        Private m_sKind As String
        ''' <summary>Each added selector and its option name.</summary>
        Protected ReadOnly Selects As New Dictionary(Of TSelect, String)

        Protected Sub New(ByVal Store As OptionStore, ByVal Kind As String)
            Me.Store = Store
            m_sKind = Kind
        End Sub

        ''' <summary>Shows an option's value in its selector.</summary>
        Protected MustOverride Sub ShowValue(ByVal TheSelect As TSelect, ByVal Value As Object)

        ''' <summary>Group "" means every added selector.</summary>
        Public Sub LoadFromStore(Optional ByVal GroupName As String = "")
            For Each oPair As KeyValuePair(Of TSelect, String) In Selects
                If Me.InGroup(oPair.Value, GroupName) Then Me.ShowValue(oPair.Key, Store.GetValue(m_sKind, oPair.Value))
            Next
        End Sub
        ''' <summary>Writes each option's default to the store, then shows it.</summary>
        Public Sub LoadFromDefaults(Optional ByVal GroupName As String = "")
            For Each oPair As KeyValuePair(Of TSelect, String) In Selects
                If Me.InGroup(oPair.Value, GroupName) Then Store.SetValue(m_sKind, oPair.Value, Store.GetDefault(m_sKind, oPair.Value))
            Next
            Me.LoadFromStore(GroupName)
        End Sub

        Protected Function InGroup(ByVal OptionName As String, ByVal GroupName As String) As Boolean
            Return GroupName = "" OrElse Store.GetGroupName(m_sKind, OptionName) = GroupName
        End Function
        ''' <summary>Writes a selector's new value to its option.</summary>
        Protected Sub StoreValue(ByVal TheSelect As TSelect, ByVal Value As Object)
            Store.SetValue(m_sKind, Selects(TheSelect), Value)
        End Sub
    End Class
End Namespace
