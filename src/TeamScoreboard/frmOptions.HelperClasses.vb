' Nested helper types move option values between the options form's controls and an option store,
' in both directions. RadioOptionTransfer maps a set of radio buttons to one stored text option:
' LoadFromStore checks the button whose number matches the stored value, and CheckedChanged writes
' the selected button's number back. NumericTransfer does the same for NumericUpDown controls,
' which are keyed by control name. It clamps stored values into each control's range and can limit
' loading to one option group. CellIndices just pairs a row and a column.
Option Strict On
Option Explicit On

Namespace TeamScoreboard
Partial Friend Class frmOptions
    Inherits System.Windows.Forms.Form

#Region "Helper classes and enumerations"
    Partial Private Class RadioOptionTransfer
        ''' <summary>
        ''' Pairs one radio button with the number stored when that button is selected.
        ''' </summary>
        Private Class RadioOptionTransferItem
            Public OptionValue As Long
            Public OptionField As System.Windows.Forms.RadioButton

            Public Sub New(ByRef OptionValue As Long, ByRef OptionField As System.Windows.Forms.RadioButton)
                Me.OptionValue = OptionValue
                Me.OptionField = OptionField
            End Sub
        End Class

        Public Sub LoadFromStore()
            ' CLng throws if the stored text is not numeric. If stored "2" matches one item's
            ' OptionValue 2, only that button ends up checked. If no item matches, every button is
            ' unchecked.
            Dim lValue As Long = CLng(m_oOptions.Text(m_sOptionTextName))
            For Each oItem As RadioOptionTransferItem In m_oItems
                oItem.OptionField.Checked = (oItem.OptionValue = lValue)
            Next
        End Sub

        Private Sub CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
            For Each oItem As RadioOptionTransferItem In m_oItems
                ' Switching buttons in a group raises this event for both buttons. The test on
                ' Checked skips the one being cleared, so the store keeps the newly chosen value.
                If sender Is oItem.OptionField AndAlso oItem.OptionField.Checked Then
                    m_oOptions.Text(m_sOptionTextName) = CStr(oItem.OptionValue)
                End If
            Next
        End Sub
    End Class

    Private Class NumericTransfer
        Private Structure NumericInfo
            Public NumericSelect As NumericUpDown
            Public NumericName As String
            Public Sub New(ByRef NumericSelect As NumericUpDown, ByRef NumericName As String)
                Me.NumericSelect = NumericSelect
                Me.NumericName = NumericName
            End Sub
        End Structure
        Private m_oOptionStore As MD.Options.OptionStore
        ''' <summary>
        ''' Items are keyed by control name, so adding two controls with the same Name makes Add
        ''' throw. ValueChanged relies on this key to find its item.
        ''' </summary>
        Private m_oNumericSelects As New Collection
        Public Sub New(ByRef MyOptionStore As MD.Options.OptionStore)
            Me.m_oOptionStore = MyOptionStore
        End Sub
        Public Sub AddNumericSelect(ByRef NewNumericSelect As NumericUpDown, ByRef NumericName As String)
            AddHandler NewNumericSelect.ValueChanged, AddressOf ValueChanged
            Me.m_oNumericSelects.Add(New NumericInfo(NewNumericSelect, NumericName), NewNumericSelect.Name)
        End Sub
        Public Sub LoadFromStore(Optional ByVal GroupName As String = "")
            For Each oValue As NumericInfo In Me.m_oNumericSelects
                '   The second condition will be used to load only the numerics that belog to the group specified in GroupName
                If GroupName = "" Or Me.m_oOptionStore.TextGroupName(oValue.NumericName) = GroupName Then
                    Dim sValue As String = Me.m_oOptionStore.Text(oValue.NumericName)
                    Dim decValue As Decimal
                    Try
                        decValue = CDec(sValue)
                    Catch ex As Exception
                        ' Text that cannot be parsed leaves the control at its current value.
                        Continue For
                    End Try
                    With oValue.NumericSelect
                        ' For example, stored "150" with Maximum 100 sets the control to 100.
                        ' Setting Value raises ValueChanged, which writes "100" back to the store.
                        If decValue > .Maximum Then decValue = .Maximum
                        If decValue < .Minimum Then decValue = .Minimum
                        .Value = decValue
                    End With
                End If
            Next
        End Sub
        Public Sub LoadFromDefaults(Optional ByVal GroupName As String = "")
            For Each oValue As NumericInfo In Me.m_oNumericSelects
                '   The second condition will be used to load only the numerics that belog to the group specified in GroupName
                If GroupName = "" Or Me.m_oOptionStore.TextGroupName(oValue.NumericName) = GroupName Then
                    ' Defaults overwrite the stored text first. Reloading afterwards makes the
                    ' controls show the new values.
                    m_oOptionStore.Text(oValue.NumericName) = Me.m_oOptionStore.TextDefault(oValue.NumericName)
                End If
            Next
            LoadFromStore(GroupName)
        End Sub
        Private Sub ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
            ' The item is found through the sender's Name, which must match the key used in
            ' AddNumericSelect.
            Dim oValue As NumericInfo = CType(Me.m_oNumericSelects(CType(sender, Control).Name), NumericInfo)
            Dim sName As String = oValue.NumericName
            Me.m_oOptionStore.Text(sName) = CStr(oValue.NumericSelect.Value)
        End Sub
        Public Sub Destroy()
            ' Only the references are cleared; the ValueChanged handlers added earlier remain
            ' attached to the controls.
            Me.m_oOptionStore = Nothing
            Me.m_oNumericSelects = Nothing
        End Sub
    End Class

    Private Class CellIndices
        Public Row As Integer
        Public Column As Integer

        Public Sub New(ByVal Row As Integer, ByVal Column As Integer)
            Me.Row = Row
            Me.Column = Column
        End Sub
    End Class
#End Region
End Class
End Namespace
