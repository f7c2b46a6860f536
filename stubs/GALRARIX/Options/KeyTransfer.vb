' Stand-in for the maker's library (GALRARIX.Options.KeyTransfer): ties KeySelects to key options.
Namespace GALRARIX.Options
    ''' <summary>
    ''' Every KeyChanged of an added KeySelect is written to the store. On KeyChanging a disallowed
    ''' key is cancelled; a key held by another added KeySelect, or by a holder that KeyInUseCheck
    ''' returns, asks "Do you want to grab the key from NAME?": Yes sets the holder's KeyCode to
    ''' Keys.None, No cancels. Keys.None never clashes.
    ''' </summary>
    Public Class KeyTransfer
        Inherits OptionTransfer(Of KeySelect)
        Public Event KeyInUseCheck(ByVal sender As KeyTransfer, ByVal Requestor As KeySelect, ByVal NewKey As Keys, ByRef KeyUser As IKeyUser)

        Public Sub New(ByRef Store As OptionStore)
            MyBase.New(Store, "Key")
        End Sub
        Public Sub AddKeySelect(ByRef TheKeySelect As KeySelect, ByVal OptionName As String)
            Selects(TheKeySelect) = OptionName
            AddHandler TheKeySelect.KeyChanging, AddressOf Me.KeySelect_KeyChanging
            AddHandler TheKeySelect.KeyChanged, AddressOf Me.KeySelect_KeyChanged
        End Sub
        ''' <summary>The added KeySelect holding TheKey, or Nothing (also for Keys.None).</summary>
        Public Function GetKeyUser(ByVal TheKey As Keys, Optional ByVal GroupName As String = "") As IKeyUser
            If TheKey = Keys.None Then Return Nothing
            For Each oPair As KeyValuePair(Of KeySelect, String) In Selects
                If oPair.Key.KeyCode = TheKey AndAlso Me.InGroup(oPair.Value, GroupName) Then
                    Return oPair.Key
                End If
            Next
            Return Nothing
        End Function

        Protected Overrides Sub ShowValue(ByVal TheSelect As KeySelect, ByVal Value As Object)
            TheSelect.KeyCode = CType(Value, Keys)
        End Sub

        Private Sub KeySelect_KeyChanging(ByRef sender As KeySelect, ByVal NewKey As Keys, ByRef Cancel As Boolean)
            If NewKey = Keys.None Then Exit Sub
            If Store.KeyIsDisallowed(NewKey) Then
                Cancel = True
                Exit Sub
            End If
            Dim oHolder As IKeyUser = Nothing
            For Each oSelect As KeySelect In Selects.Keys
                If oSelect IsNot sender AndAlso oSelect.KeyCode = NewKey Then
                    oHolder = oSelect
                    Exit For
                End If
            Next
            If oHolder Is Nothing Then RaiseEvent KeyInUseCheck(Me, sender, NewKey, oHolder)
            If oHolder Is Nothing Then Exit Sub
            If MsgBox("Do you want to grab the key from " & oHolder.KeyName & "?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                oHolder.KeyCode = Keys.None
            Else
                Cancel = True
            End If
        End Sub

        Private Sub KeySelect_KeyChanged(ByRef sender As KeySelect, ByVal NewKey As Keys)
            Me.StoreValue(sender, NewKey)
        End Sub
    End Class
End Namespace
