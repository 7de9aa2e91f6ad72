''' <summary>
''' Under Mono (frmBaseForm.fMonoGrid): a grid combo cell that shows the item's text for its value and
''' commits the chosen item's value, as .NET's does.
''' </summary>
Friend Class clsMonoComboCell
    Inherits DataGridViewComboBoxCell

    ' The item whose fromMember is mValue gives its toMember; a value with no such item stays as it is.
    Private Function fFind(ByVal mValue As Object, ByVal fromMember As String, ByVal toMember As String) As Object
        If mValue Is Nothing OrElse Not TypeOf DataSource Is System.ComponentModel.IListSource OrElse fromMember = "" OrElse toMember = "" Then Return mValue
        For Each mItem As Object In CType(DataSource, System.ComponentModel.IListSource).GetList()
            Dim mProps As System.ComponentModel.PropertyDescriptorCollection = System.ComponentModel.TypeDescriptor.GetProperties(mItem)
            If mProps(fromMember).GetValue(mItem) & "" = mValue & "" Then Return mProps(toMember).GetValue(mItem)
        Next
        Return mValue
    End Function

    Protected Overrides Function GetFormattedValue(ByVal value As Object, ByVal rowIndex As Integer, ByRef cellStyle As DataGridViewCellStyle, ByVal valueTypeConverter As System.ComponentModel.TypeConverter, ByVal formattedValueTypeConverter As System.ComponentModel.TypeConverter, ByVal context As DataGridViewDataErrorContexts) As Object
        Return MyBase.GetFormattedValue(fFind(value, ValueMember, DisplayMember), rowIndex, cellStyle, valueTypeConverter, formattedValueTypeConverter, context)
    End Function

    ' Mono parses the text with the old value's type (an id fails): the text is kept, and SetValue maps it.
    Public Overrides Function ParseFormattedValue(ByVal formattedValue As Object, ByVal cellStyle As DataGridViewCellStyle, ByVal formattedValueTypeConverter As System.ComponentModel.TypeConverter, ByVal valueTypeConverter As System.ComponentModel.TypeConverter) As Object
        Return formattedValue
    End Function

    Protected Overrides Function SetValue(ByVal rowIndex As Integer, ByVal value As Object) As Boolean
        If IsInEditMode Then value = fFind(value, DisplayMember, ValueMember)
        Return MyBase.SetValue(rowIndex, value)
    End Function
End Class
