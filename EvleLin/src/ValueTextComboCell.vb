Imports System.ComponentModel

''' <summary>
''' A combo cell over a list of items that each have a value and a text (the column's ValueMember and
''' DisplayMember). It shows the text of the stored value, stores the value of the text chosen and opens
''' its drop-down on the cell's own item, which Mono's combo cell does not (it shows the number, can't turn
''' a chosen text back into its value and opens on the first item).
''' </summary>
Public Class ValueTextComboCell
    Inherits DataGridViewComboBoxCell

    ' The toMember of the item whose fromMember is v, or Nothing.
    Private Function Member(fromMember As String, v As Object, toMember As String) As Object
        For Each item In CType(ListBindingHelper.GetList(DataSource), IEnumerable)
            Dim p = TypeDescriptor.GetProperties(item)
            If p(fromMember).GetValue(item).Equals(v) Then Return p(toMember).GetValue(item)
        Next
        Return Nothing
    End Function

    Protected Overrides Function GetFormattedValue(value As Object, rowIndex As Integer, ByRef cellStyle As DataGridViewCellStyle, valueTypeConverter As TypeConverter, formattedValueTypeConverter As TypeConverter, context As DataGridViewDataErrorContexts) As Object
        Return If(Member(ValueMember, value, DisplayMember), "")
    End Function

    Public Overrides Function ParseFormattedValue(formattedValue As Object, cellStyle As DataGridViewCellStyle, formattedValueTypeConverter As TypeConverter, valueTypeConverter As TypeConverter) As Object
        Return If(Member(DisplayMember, formattedValue, ValueMember), DBNull.Value)
    End Function

    ''' <summary>
    ''' The drop-down binds its list in a binding context of its own: under Mono the form's first one, made
    ''' when the drop-down of an unbound grid binds its list, rebinds the grid, which drops the drop-down it
    ''' is opening (the edit shows no control).
    ''' </summary>
    Public Overrides Sub InitializeEditingControl(rowIndex As Integer, initialFormattedValue As Object, dataGridViewCellStyle As DataGridViewCellStyle)
        DataGridView.EditingControl.BindingContext = New BindingContext
        MyBase.InitializeEditingControl(rowIndex, initialFormattedValue, dataGridViewCellStyle)
        CType(DataGridView.EditingControl, ComboBox).SelectedValue = GetValue(rowIndex)
    End Sub
End Class
