''' <summary>
''' Sorts a ListView when a column header is clicked, using one module-level ListViewColumnSorter
''' shared by every call and every list. The sorter keeps the last sort column and order between
''' calls, so a repeat click on the same column index either toggles the order or resets it. Each
''' call attaches the sorter, sorts once and then detaches it, so items added later are not kept in
''' order.
''' </summary>
Module DF_LIST
    ''' <summary>
    ''' Shared state: clicking column 2 on one list and then column 2 on another counts as a repeat
    ''' click and toggles the order.
    ''' </summary>
    Private lvwColumnSorter As New ListViewColumnSorter
    Public Sub fnListViewAutoSort(ByVal lvSorter As ListView, ByVal e As ColumnClickEventArgs, ByVal SortTF As Boolean)
        ' Defaults: toggle on repeat clicks, and ascending for a newly chosen column.
        fnListViewAutoSort(lvSorter, e, SortTF, True)
    End Sub
    Public Sub fnListViewAutoSort(ByVal lvSorter As ListView, ByVal e As ColumnClickEventArgs, ByVal SortTF As Boolean, ByVal OrderConvertTF As Boolean)
        fnListViewAutoSort(lvSorter, e, SortTF, OrderConvertTF, True)
    End Sub


    Public Sub fnListViewAutoSort(ByVal lvSorter As ListView, ByVal e As ColumnClickEventArgs, _
                                  ByVal SortTF As Boolean, _
                                  ByVal OrderConvertTF As Boolean, _
                                  ByVal blnAscendingTF As Boolean)
        Try
            With lvSorter
                Try
                    .ListViewItemSorter = lvwColumnSorter
                    'Columns 정렬
                    If SortTF = True Then
                        'Columns 토글
                        If (e.Column = lvwColumnSorter.fnSortColumn) Then
                            If (OrderConvertTF = True) Then
                                ' On a repeat click, any order other than Ascending, including
                                ' none, becomes Ascending.
                                If (lvwColumnSorter.fnOrder = SortOrder.Ascending And OrderConvertTF = True) Then
                                    lvwColumnSorter.fnOrder = CType(SortOrder.Descending, Int32)
                                Else
                                    lvwColumnSorter.fnOrder = CType(SortOrder.Ascending, Int32)
                                End If
                            Else
                                ' Without toggling, a repeat click just re-applies the order asked
                                ' for.
                                If (blnAscendingTF = True) Then
                                    lvwColumnSorter.fnOrder = CType(SortOrder.Ascending, Int32)
                                Else
                                    lvwColumnSorter.fnOrder = CType(SortOrder.Descending, Int32)
                                End If
                            End If

                        Else
                            lvwColumnSorter.fnSortColumn = e.Column
                            If (blnAscendingTF = True) Then
                                lvwColumnSorter.fnOrder = CType(SortOrder.Ascending, Int32)
                            Else
                                lvwColumnSorter.fnOrder = CType(SortOrder.Descending, Int32)
                            End If
                        End If

                    Else
                        ' With SortTF False only the column changes and the previous order is
                        ' kept.
                        lvwColumnSorter.fnSortColumn = e.Column
                    End If


                    .Sort()
                    ' Detaching after one sort stops the list from re-sorting on every later
                    ' insert.
                    .ListViewItemSorter = Nothing

                Catch ex As Exception
                    Throw New Exception("DF_LIST:fnListViewAutoSort" & ex.Message & vbCrLf, ex)
                End Try
            End With
        Finally

        End Try

    End Sub


End Module
