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
        Public Sub New(ByRef Store As OptionStore)
        End Sub
        Public Sub AddKeySelect(ByRef TheKeySelect As KeySelect, ByVal OptionName As String)
        End Sub
        ''' <summary>Group "" means every added selector.</summary>
        Public Sub LoadFromStore(Optional ByVal GroupName As String = "")
        End Sub
        ''' <summary>Writes each option's default to the store, then shows it.</summary>
        Public Sub LoadFromDefaults(Optional ByVal GroupName As String = "")
        End Sub
        ''' <summary>The added KeySelect holding TheKey, or Nothing (also for Keys.None).</summary>
        Public Function GetKeyUser(ByVal TheKey As Keys, Optional ByVal GroupName As String = "") As IKeyUser
            Return Nothing
        End Function
    End Class
End Namespace
