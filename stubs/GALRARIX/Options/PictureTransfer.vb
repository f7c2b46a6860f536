' Stand-in for the maker's library (GALRARIX.Options.PictureTransfer): ties PictureSelects to picture options.
Namespace GALRARIX.Options
    ''' <summary>Every change of an added PictureSelect is written to the store's Picture option.</summary>
    Public Class PictureTransfer
        Public Sub New(ByRef Store As OptionStore)
        End Sub
        Public Sub AddPictureSelect(ByRef ThePictureSelect As PictureSelect, ByVal OptionName As String)
        End Sub
        ''' <summary>Group "" means every added selector.</summary>
        Public Sub LoadFromStore(Optional ByVal GroupName As String = "")
        End Sub
        ''' <summary>Writes each option's default to the store, then shows it.</summary>
        Public Sub LoadFromDefaults(Optional ByVal GroupName As String = "")
        End Sub
    End Class
End Namespace
