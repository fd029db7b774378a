''' <summary>
''' Orders ListView items by the text of one chosen column in a chosen direction, for use as a
''' ListView's item sorter. Each pair is compared as numbers if both cells parse once commas are
''' removed, otherwise as dates if both parse, and otherwise as case-insensitive text.
''' </summary>
Public Class ListViewColumnSorter
    Implements IComparer

    Private ColumnToSort As Integer = 0
    Private OrderOfSort As Windows.Forms.SortOrder = SortOrder.None
    Private ObjectCompare As New CaseInsensitiveComparer()

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim compareResult As Integer
        Dim listviewX As Windows.Forms.ListViewItem
        Dim listviewY As Windows.Forms.ListViewItem
        Dim intX As Integer = 0
        Dim intY As Integer = 0

        Try
            listviewX = CType(x, Windows.Forms.ListViewItem)
            listviewY = CType(y, Windows.Forms.ListViewItem)

            ' An item whose Tag is a String is placed after the other item; when both Tags are
            ' strings, x is placed after y.
            If listviewX.Tag.GetType.ToString = "System.String" Then
                Return 1
            End If

            If listviewY.Tag.GetType.ToString = "System.String" Then
                Return -1
            End If


            intX = listviewX.SubItems.Count
            intY = listviewY.SubItems.Count

            ' The column falls back to 0 only when neither item has it; if just one item lacks it,
            ' the SubItems lookup throws and the error is rewrapped below.
            If ColumnToSort > intX - 1 And ColumnToSort > intY - 1 Then
                ColumnToSort = 0
            End If


            If IsNumeric(listviewX.SubItems(ColumnToSort).Text.Replace(",", "")) And _
                IsNumeric(listviewY.SubItems(ColumnToSort).Text.Replace(",", "")) Then
                ' For example, "1,200" and "950" compare as 1200 and 950, which gives a positive
                ' result.
                compareResult = CType(listviewX.SubItems(ColumnToSort).Text.Replace(",", ""), Double).CompareTo( _
                    CType(listviewY.SubItems(ColumnToSort).Text.Replace(",", ""), Double))
            ElseIf IsDate(listviewX.SubItems(ColumnToSort).Text) And IsDate(listviewY.SubItems(ColumnToSort).Text) Then
                compareResult = CType(listviewX.SubItems(ColumnToSort).Text, DateTime).CompareTo( _
                    CType(listviewY.SubItems(ColumnToSort).Text, DateTime))
            Else
                compareResult = ObjectCompare.Compare(listviewX.SubItems(ColumnToSort).Text, listviewY.SubItems(ColumnToSort).Text)
            End If


            ' 비교 결과를 리턴한다.
            If OrderOfSort = SortOrder.Ascending Then
                ' 오름차순인 경우 오름차순 결과를 리턴
                Return compareResult
            ElseIf OrderOfSort = SortOrder.Descending Then
                ' Descending negates the result; with SortOrder.None every pair is reported as
                ' equal.
                Return (-compareResult)
            Else
                Return 0
            End If

        Catch ex As Exception
            Throw New Exception("DF_LIST:fnCompare" & ex.Message & vbCrLf, ex)
        End Try

    End Function
    Public Property fnSortColumn() As Integer
        Set(ByVal Value As Integer)
            ColumnToSort = Value
        End Set
        Get
            Return ColumnToSort
        End Get

    End Property
    Public Property fnOrder() As SortOrder
        Set(ByVal Value As SortOrder)
            OrderOfSort = Value
        End Set
        Get
            Return OrderOfSort
        End Get
    End Property
End Class
