Public Class OLListViewSort
    'The listview column sort code came from this page: 
    ' http://visualbasic.about.com/library/Weekly/aa040903a.htm
    Public Class clsListviewSorter
        Implements System.Collections.IComparer

        ' Which column we are sorting
        Private m_ColumnNumber As Integer

        ' The sort order we are sorting
        Private m_SortOrder As SortOrder

        ' The constructor passes in the column number and sort order
        Public Sub New(ByVal column_number As Integer, _
           ByVal sort_order As SortOrder)
            m_ColumnNumber = column_number
            m_SortOrder = sort_order
        End Sub

        ''' <summary>
        ''' Compares as numbers if both cells are numeric, else as dates if both are dates, else as
        ''' strings. A missing cell counts as "".
        ''' </summary>
        Public Function Compare(ByVal x As Object, _
           ByVal y As Object) As Integer Implements IComparer.Compare
            ' Get the objects as ListViewItems.
            Dim item_x As ListViewItem = DirectCast(x, ListViewItem)
            Dim item_y As ListViewItem = DirectCast(y, ListViewItem)
            ' Get the specified subitem values.
            Dim string_x As String
            ' Rows with fewer subitems than the column index sort as an empty string instead of
            ' throwing.
            If item_x.SubItems.Count <= m_ColumnNumber Then
                string_x = ""
            Else
                string_x = item_x.SubItems(m_ColumnNumber).Text
            End If
            Dim string_y As String
            If item_y.SubItems.Count <= m_ColumnNumber Then
                string_y = ""
            Else
                string_y = item_y.SubItems(m_ColumnNumber).Text
            End If
            If m_SortOrder = SortOrder.Ascending Then
                ' Compare the two items numerically.
                If IsNumeric(string_x) And IsNumeric(string_y) Then
                    ' A numeric compare puts "9" before "10", whereas String.Compare would put
                    ' "10" first.
                    Return CDbl(string_x).CompareTo(CDbl(string_y))
                ElseIf IsDate(string_x) And IsDate(string_y) Then
                    ' Date.Parse uses the current culture, matching IsDate.
                    Return Date.Parse(string_x).CompareTo(Date.Parse(string_y))
                Else
                    ' Compare the two items as strings.
                    Return String.Compare(string_x, string_y)
                End If
            Else
                ' Descending order swaps the operands instead of negating the result.
                If IsNumeric(string_x) And IsNumeric(string_y) Then
                    Return CDbl(string_y).CompareTo(CDbl(string_x))
                ElseIf IsDate(string_x) And IsDate(string_y) Then
                    Return Date.Parse(string_y).CompareTo(Date.Parse(string_x))
                Else
                    Return String.Compare(string_y, string_x)
                End If
            End If
        End Function
    End Class
End Class
