' Stand-in for the maker's library (GALRARIX.Options.ColorTransfer): ties ColorSelects to color options.
Namespace GALRARIX.Options
    ''' <summary>Every change of an added ColorSelect is written to the store's Color option.</summary>
    Public Class ColorTransfer
        Public Sub New(ByRef Store As OptionStore)
        End Sub
        Public Sub AddColorSelect(ByRef TheColorSelect As ColorSelect, ByVal OptionName As String)
        End Sub
        ''' <summary>Group "" means every added selector.</summary>
        Public Sub LoadFromStore(Optional ByVal GroupName As String = "")
        End Sub
        ''' <summary>Writes each option's default to the store, then shows it.</summary>
        Public Sub LoadFromDefaults(Optional ByVal GroupName As String = "")
        End Sub
    End Class
End Namespace
