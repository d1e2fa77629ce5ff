Option Strict Off
''' <summary>
''' 列表按列排序: compares two ListViewItems by the text of one column. Numbers compare as numbers,
''' dates as dates, anything else as text. Callers set bAscending, assign the sorter to
''' ListViewItemSorter (which sorts once) and then set ListViewItemSorter back to Nothing.
''' </summary>
Public Class clsListViewSort
    Implements System.Collections.IComparer

    Public bAscending As Boolean
    Private m_intColumn As Integer

    Public Sub New(ByVal p_intColumn As Integer)
        m_intColumn = p_intColumn
        bAscending = True
    End Sub

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
        Dim p_strX As String = GetColumnText(x)
        Dim p_strY As String = GetColumnText(y)
        Dim p_dblX As Double, p_dblY As Double
        Dim p_datX As Date, p_datY As Date
        Dim p_intResult As Integer

        If Double.TryParse(p_strX, p_dblX) And Double.TryParse(p_strY, p_dblY) Then
            p_intResult = p_dblX.CompareTo(p_dblY)
        ElseIf Date.TryParse(p_strX, p_datX) And Date.TryParse(p_strY, p_datY) Then
            p_intResult = p_datX.CompareTo(p_datY)
        Else
            p_intResult = String.Compare(p_strX, p_strY, StringComparison.CurrentCulture)
        End If

        If bAscending Then
            Return p_intResult
        Else
            Return -p_intResult
        End If
    End Function

    '取得列文字，缺少的列为空
    Private Function GetColumnText(ByVal p_objItem As Object) As String
        Dim p_lvItem As System.Windows.Forms.ListViewItem = TryCast(p_objItem, System.Windows.Forms.ListViewItem)
        If p_lvItem Is Nothing Then Return ""
        If m_intColumn < 0 Or m_intColumn >= p_lvItem.SubItems.Count Then Return ""
        Return Trim(p_lvItem.SubItems(m_intColumn).Text)
    End Function
End Class
