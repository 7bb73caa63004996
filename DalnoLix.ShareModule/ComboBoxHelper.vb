' Selects and reads ComboBox entries by an underlying value rather than by position. Items may be
' IValueObject wrappers, IEntityBase entities or plain objects, and each method picks the value to
' compare by testing the item's type in a fixed order. setValue and findText scan Items and set
' SelectedIndex on the first match. getValue reads SelectedItem back through the same type tests.
' The class holds no state: every member is Shared and acts only on the control passed in.
Imports Lorvinix.Contracts.DBProxy
Imports Lorvinix.Contracts.Share
Imports Lorvinix.ShareModule

''' <summary>
''' 特殊处理ComboBox放置内容的控件辅助
''' </summary>
''' <remarks></remarks>
Public Class ComboBoxHelper

    ''' <summary>
    ''' 下拉框设值。
    ''' 如果待设值属于[IValueObject]或[DBTable.Entity],则默认使用对应Value
    ''' </summary>
    ''' <param name="pControl">下拉框控件</param>
    ''' <param name="pValue">新值</param>
    ''' <remarks></remarks>
    Public Shared Sub setValue(pControl As ComboBox, pValue As Object)
        ' Both guards make a Nothing control or value a silent no-op, so the current selection is
        ' kept.
        If pControl Is Nothing Then Return
        If pValue Is Nothing Then Return
        ' Items are scanned from index 0 and the first match wins, so a later item carrying the
        ' same value can never be selected this way. With no match the loop ends and SelectedIndex
        ' stays as it was.
        For i As Integer = 0 To pControl.Items.Count - 1
            Dim lItem As Object = pControl.Items(i)
            If TypeOf lItem Is IValueObject Then
                ' Object.Equals compares an item whose mValue is Nothing without calling a method
                ' on it. Such an item matches nothing, because pValue is never Nothing at this
                ' point.
                If Object.Equals(DirectCast(lItem, IValueObject).mValue, pValue) Then
                    pControl.SelectedIndex = i
                    Return
                End If
            ElseIf TypeOf lItem Is IEntityBase Then
                ' Entities are matched by their key, so the caller passes the key rather than the
                ' entity, and a different instance with the same key is selected.
                If DirectCast(lItem, IEntityBase).getKey().Equals(pValue) Then
                    pControl.SelectedIndex = i
                    Return
                End If
            Else
                '直接寻找对象是否相等
                If lItem.Equals(pValue) Then
                    pControl.SelectedIndex = i
                    Return
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' 下拉框设值。
    ''' 如果待设值属于[IValueObject]或[DBTable.Entity],则默认使用对应Value
    ''' </summary>
    ''' <typeparam name="T">值类型</typeparam>
    ''' <param name="pControl">下拉框控件</param>
    ''' <param name="pValue">新值</param>
    ''' <remarks></remarks>
    Public Shared Sub setValue(Of T)(pControl As ComboBox, pValue As T)
        If pControl Is Nothing Then Return
        If pValue Is Nothing Then Return
        For i As Integer = 0 To pControl.Items.Count - 1
            Dim lItem As Object = pControl.Items(i)
            ' The ValueObject test runs before the IValueObject(Of T) test, so any item passing it
            ' is compared through ValueObject(Of Object) and never reaches the typed branch.
            If TypeOf lItem Is ValueObject Then
                Dim lValueObject As ValueObject(Of Object) = lItem
                If lValueObject.mValue.Equals(pValue) Then
                    pControl.SelectedIndex = i
                    Return
                End If
            ElseIf TypeOf lItem Is IValueObject(Of T) Then
                Dim lValueObject As IValueObject(Of T) = lItem
                If lValueObject.mValue.Equals(pValue) Then
                    pControl.SelectedIndex = i
                    Return
                End If
            ElseIf TypeOf lItem Is IEntityBase Then
                Dim lEntity As IEntityBase = lItem
                If lEntity.getKey.Equals(pValue) Then
                    pControl.SelectedIndex = i
                    Return
                End If
            Else
                '直接寻找对象是否相等
                If lItem.Equals(pValue) Then
                    pControl.SelectedIndex = i
                    Return
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' 下拉框修改选项。如果该选项不存在,则返回
    ''' </summary>
    ''' <param name="pControl">下拉框控件</param>
    ''' <param name="pText">新文本</param>
    ''' <remarks></remarks>
    Public Shared Sub findText(pControl As ComboBox, pText As String)
        If pControl Is Nothing Then Return
        If pText Is Nothing Then Return
        For i As Integer = 0 To pControl.Items.Count - 1
            Dim lItem As Object = pControl.Items(i)
            If TypeOf lItem Is IValueObject Then
                ' Matching is on display text with String.Equals, which is ordinal and
                ' case-sensitive: "abc" does not select an item shown as "ABC".
                If DirectCast(lItem, IValueObject).mText.Equals(pText) Then
                    pControl.SelectedIndex = i
                    Return
                End If
            Else
                If lItem.ToString().Equals(pText) Then
                    pControl.SelectedIndex = i
                    Return
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' 设置获取下拉框值
    ''' </summary>
    ''' <param name="pControl">下拉框控件</param>
    ''' <returns>下拉框值,可能为空</returns>
    ''' <remarks></remarks>
    Public Shared Function getValue(pControl As ComboBox) As Object
        If pControl Is Nothing Then Return Nothing
        If pControl.SelectedItem Is Nothing Then Return Nothing
        Dim lItem As Object = pControl.SelectedItem
        If TypeOf lItem Is IValueObject Then
            Return DirectCast(lItem, IValueObject).mValue
        ElseIf TypeOf lItem Is IEntityBase Then
            Return DirectCast(lItem, IEntityBase).getKey()
        Else
            ' Plain items return SelectedValue when the list has a data source, and the selected
            ' item itself when they were added directly (SelectedValue is Nothing then).
            Return If(pControl.DataSource IsNot Nothing, pControl.SelectedValue, lItem)
        End If
    End Function

    ''' <summary>
    ''' 设置获取下拉框值
    ''' </summary>
    ''' <typeparam name="T">获取值类型</typeparam>
    ''' <param name="pControl">下拉框控件</param>
    ''' <returns>下拉框值,可能为空</returns>
    ''' <remarks></remarks>
    Public Shared Function getValue(Of T)(pControl As ComboBox) As T
        ' Returning Nothing as T yields the default of T, so for a value type such as Integer, a
        ' missing control or empty selection reads as 0.
        If pControl Is Nothing Then Return Nothing
        If pControl.SelectedItem Is Nothing Then Return Nothing
        Dim lItem As Object = pControl.SelectedItem
        ' Only IValueObject(Of T) is unwrapped here. An IEntityBase item is not turned into its
        ' key as in the non-generic getValue, but falls to the Else branch.
        If TypeOf lItem Is IValueObject(Of T) Then
            Dim lValueObject As IValueObject(Of T) = lItem
            Return lValueObject.mValue
        Else
            Return If(pControl.DataSource IsNot Nothing, pControl.SelectedValue, lItem)
        End If
    End Function

End Class
