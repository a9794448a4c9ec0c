' Binds ListBox and ComboBox controls to a VBtoData source's recordset, and answers recordset end
' and start checks with a fixed False.
Imports System.Windows.Forms

Public Module VBto_Converter

    Public Sub VBtoDataBindings(ByRef pControl As ListBox, ByVal dataSource As VBto.VBtoData, ByVal dataMember As String)
        ' implements two-way databinding without code
        pControl.DataBindings.Add("Text", dataSource.Recordset.Binding, dataMember)
        ' Items come from the recordset's table, while the Text binding above ties the control's
        ' text to dataMember.
        pControl.DataSource = dataSource.Recordset.Table
        ' Each item shows its ItemValue column, and its value comes from the dataMember column.
        pControl.DisplayMember = "ItemValue"
        pControl.ValueMember = dataMember
    End Sub

    Public Sub VBtoDataBindings(ByRef pControl As ComboBox, ByVal dataSource As VBto.VBtoData, ByVal dataMember As String)
        ' implements two-way databinding without code
        pControl.DataBindings.Add("Text", dataSource.Recordset.Binding, dataMember)
        pControl.DataSource = dataSource.Recordset.Table
        pControl.DisplayMember = "ItemValue"
        pControl.ValueMember = dataMember
    End Sub

    ''' <summary>
    ''' Returns False whatever recordset is passed.
    ''' </summary>
    Public Function VBData_Recordset_EOF(ByVal rs As VBto.VBtoRecordSet) As Boolean
        VBData_Recordset_EOF = False
    End Function

    Public Function VBData_Recordset_BOF(ByVal rs As VBto.VBtoRecordSet) As Boolean
        VBData_Recordset_BOF = False
    End Function

End Module
