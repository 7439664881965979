' Implements the manual sorting of items by columns.
Class ListViewComparer
    Implements IComparer

    ''' <summary>
    ''' Index into SubItems, where index 0 holds the item's own text.
    ''' </summary>
    Private m_ColumnNumber As Integer
    Private m_SortOrder As SortOrder

    Public Sub New(ByVal column_number As Integer, _
        ByVal sort_order As SortOrder)
        m_ColumnNumber = column_number
        m_SortOrder = sort_order
    End Sub

    ' Compare the items in the appropriate column
    ' for objects x and y.
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
        ' Get the first column`s text.
        Dim item_x As ListViewItem = DirectCast(x, ListViewItem)
        Dim string_x As String
        ' An item with too few subitems sorts as an empty string, so short rows need no special
        ' handling and raise no index error.
        If item_x.SubItems.Count <= m_ColumnNumber Then
            string_x = ""
        Else
            string_x = item_x.SubItems(m_ColumnNumber).Text
        End If

        ' Get the second column`s text.
        Dim item_y As ListViewItem = DirectCast(y, ListViewItem)
        Dim string_y As String
        If item_y.SubItems.Count <= m_ColumnNumber Then
            string_y = ""
        Else
            string_y = item_y.SubItems(m_ColumnNumber).Text
        End If

        ' Compare them.
        If m_SortOrder = SortOrder.Ascending Then
            ' Texts compare as numbers only when both are numeric, so "9" against "10" gives -1; a
            ' string compare would put "10" first.
            If IsNumeric(string_y) And IsNumeric(string_x) Then
                Return CompareNumbers(CLng(string_x), CLng(string_y))
            Else
                Return String.Compare(string_x, string_y)
            End If
        Else

            ' Descending order swaps the arguments instead of negating the result, so both
            ' branches return values from -1 to 1 for numbers.
            If IsNumeric(string_y) And IsNumeric(string_x) Then
                Return CompareNumbers(CLng(string_y), CLng(string_x))
            Else
                Return String.Compare(string_y, string_x)
            End If
        End If
    End Function
    ''' <summary>
    ''' Returns -1, 0 or 1, which is what IComparer expects; subtracting the two Long values could
    ''' overflow the Integer result.
    ''' </summary>
    Private Function CompareNumbers(ByVal Num1 As Long, ByVal Num2 As Long) As Integer
        If Num1 < Num2 Then
            Return -1
        ElseIf Num1 = Num2 Then
            Return 0
        Else
            Return 1
        End If
    End Function

End Class
