' Stand-in for the maker's library (GALRARIX.Options.TextTransfer): ties TextSelects to text options.
Namespace GALRARIX.Options
    ''' <summary>Every change of an added TextSelect is written to the store's Text option.</summary>
    Public Class TextTransfer
        Inherits OptionTransfer(Of TextSelect)

        Public Sub New(ByRef Store As OptionStore)
            MyBase.New(Store, "Text")
        End Sub
        Public Sub AddTextSelect(ByRef TheTextSelect As TextSelect, ByVal OptionName As String)
            Selects(TheTextSelect) = OptionName
            AddHandler TheTextSelect.SelectedTextChanged, AddressOf Me.TextSelect_SelectedTextChanged
        End Sub

        Protected Overrides Sub ShowValue(ByVal TheSelect As TextSelect, ByVal Value As Object)
            TheSelect.SelectedText = CStr(Value)
        End Sub
        Private Sub TextSelect_SelectedTextChanged(ByRef sender As TextSelect, ByVal NewText As String)
            Me.StoreValue(sender, NewText)
        End Sub
    End Class
End Namespace
