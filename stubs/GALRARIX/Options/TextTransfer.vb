' Stand-in for the maker's library (GALRARIX.Options.TextTransfer): ties TextSelects to text options.
Namespace GALRARIX.Options
    ''' <summary>Every change of an added TextSelect is written to the store's Text option.</summary>
    Public Class TextTransfer
        Public Sub New(ByRef Store As OptionStore)
        End Sub
        Public Sub AddTextSelect(ByRef TheTextSelect As TextSelect, ByVal OptionName As String)
        End Sub
        ''' <summary>Group "" means every added selector.</summary>
        Public Sub LoadFromStore(Optional ByVal GroupName As String = "")
        End Sub
        ''' <summary>Writes each option's default to the store, then shows it.</summary>
        Public Sub LoadFromDefaults(Optional ByVal GroupName As String = "")
        End Sub
    End Class
End Namespace
