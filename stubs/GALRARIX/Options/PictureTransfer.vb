' Stand-in for the maker's library (GALRARIX.Options.PictureTransfer): ties PictureSelects to picture options.
Namespace GALRARIX.Options
    ''' <summary>Every change of an added PictureSelect is written to the store's Picture option.</summary>
    Public Class PictureTransfer
        Inherits OptionTransfer(Of PictureSelect)

        Public Sub New(ByRef Store As OptionStore)
            MyBase.New(Store, "Picture")
        End Sub
        Public Sub AddPictureSelect(ByRef ThePictureSelect As PictureSelect, ByVal OptionName As String)
            Selects(ThePictureSelect) = OptionName
            AddHandler ThePictureSelect.PictureChanged, AddressOf Me.PictureSelect_PictureChanged
        End Sub

        Protected Overrides Sub ShowValue(ByVal TheSelect As PictureSelect, ByVal Value As Object)
            TheSelect.Picture = CStr(Value)
        End Sub
        Private Sub PictureSelect_PictureChanged(ByRef sender As PictureSelect, ByVal NewPicture As String)
            Me.StoreValue(sender, NewPicture)
        End Sub
    End Class
End Namespace
