' Stand-in for the maker's library (GALRARIX.Options.ColorTransfer): ties ColorSelects to color options.
Namespace GALRARIX.Options
    ''' <summary>Every change of an added ColorSelect is written to the store's Color option.</summary>
    Public Class ColorTransfer
        Inherits OptionTransfer(Of ColorSelect)

        Public Sub New(ByRef Store As OptionStore)
            MyBase.New(Store, "Color")
        End Sub
        Public Sub AddColorSelect(ByRef TheColorSelect As ColorSelect, ByVal OptionName As String)
            Selects(TheColorSelect) = OptionName
            AddHandler TheColorSelect.SelectedColorChanged, AddressOf Me.ColorSelect_SelectedColorChanged
        End Sub

        Protected Overrides Sub ShowValue(ByVal TheSelect As ColorSelect, ByVal Value As Object)
            TheSelect.SelectedColor = CType(Value, Color)
        End Sub
        Private Sub ColorSelect_SelectedColorChanged(ByRef sender As ColorSelect, ByVal NewColor As Color)
            Me.StoreValue(sender, NewColor)
        End Sub
    End Class
End Namespace
