''' <summary>코드용 클래스</summary>
Public Class MyCode
    ''' <summary>
    ''' Creates an empty list-mode code whose text is empty and whose tables are ready for
    ''' fnCodeAdd.
    ''' </summary>
    Public Sub New()
        strText = ""
        aryItem = New System.Collections.Hashtable
        aryItemItemIndex = New System.Collections.Hashtable
    End Sub
    ''' <summary>
    ''' Stores each extra argument under the string key of its position and records position-to-key
    ''' in a second table; New("A", x, y) gives keys "0" and "1", mapped from 0 and 1.
    ''' </summary>
    Public Sub New(ByVal Name As String, ByVal ParamArray pa() As Object)
        strText = Name
        Dim numK As Integer = 0
        Try
            blnDataRowTF = False

            aryItem = New System.Collections.Hashtable
            aryItemItemIndex = New System.Collections.Hashtable
            Dim obItem As Object
            For Each obItem In pa
                aryItem.Add(numK.ToString, obItem)
                aryItemItemIndex.Add(numK, numK.ToString)
                numK += 1
            Next

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' In row mode every key or index lookup goes to the DataRow, and the list tables stay Nothing.
    ''' </summary>
    Public Sub New(ByVal Name As String, ByVal dr As System.Data.DataRow)
        strText = Name
        Try
            drRow = dr
            blnDataRowTF = True
        Catch ex As Exception
        Finally
        End Try
    End Sub

    Dim strText As String = ""
    Dim aryItem As System.Collections.Hashtable
    Dim aryItemItemIndex As System.Collections.Hashtable
    Dim drRow As System.Data.DataRow
    Dim blnDataRowTF As Boolean = False

    ''' <summary>
    ''' Appends values after the existing ones and returns the next free index; with two values
    ''' present, adding z stores it under "2" and returns 3. In row mode nothing is added and 0 is
    ''' returned.
    ''' </summary>
    Public Function fnCodeAdd(ByVal ParamArray pa() As Object) As Integer

        Dim intNum As Integer = 0
        Dim obItem As Object
        If blnDataRowTF = False Then
            intNum = aryItem.Count
            Try
                For Each obItem In pa
                    aryItem.Add(intNum.ToString, obItem)
                    aryItemItemIndex.Add(intNum, intNum.ToString)
                    intNum += 1
                Next
            Catch ex As Exception
            Finally
            End Try
        End If
        Return intNum
    End Function
    Public Property fnText() As String
        Set(ByVal Value As String)
            strText = Value
        End Set
        Get
            Return strText
        End Get
    End Property

    ''' <summary>
    ''' Returns the key table held by this object, so changes made through it affect this object; in
    ''' row mode it is Nothing.
    ''' </summary>
    Public ReadOnly Property fnCode() As System.Collections.Hashtable
        Get
            Return aryItem
        End Get
    End Property
    Public ReadOnly Property fnCodeRow() As System.Data.DataRow
        Get
            fnCodeRow = drRow
        End Get
    End Property
    ''' <summary>
    ''' Setting a missing key throws, while reading one returns Nothing; in row mode the key is a
    ''' column name and the DataRow enforces its own rules.
    ''' </summary>
    Public Property fnCode(ByVal strKey As String) As Object
        Set(ByVal Value As Object)
            If blnDataRowTF = False Then
                If aryItem.ContainsKey(strKey) Then
                    aryItem(strKey) = Value
                Else
                    Throw New Exception("키가 존재하지 않습니다.")
                End If
            Else
                Try
                    drRow(strKey) = Value
                Catch ex As Exception
                    Throw ex
                End Try
            End If
        End Set
        Get
            If blnDataRowTF = False Then
                If aryItem.ContainsKey(strKey) Then
                    Return aryItem(strKey)
                Else
                    Return Nothing
                End If
            Else
                Try
                    Return drRow(strKey)
                Catch ex As Exception
                    Throw ex
                End Try
            End If

        End Get
    End Property


    ''' <summary>
    ''' The default properties let callers write code("0") for a key or code(0) for a position.
    ''' </summary>
    Default Public Property Item(ByVal strKey As String) As Object
        Get
            Return fnCode(strKey)
        End Get
        Set(ByVal Value As Object)
            fnCode(strKey) = Value
        End Set
    End Property
    Default Public Property Item(ByVal intIndex As Integer) As Object
        Get
            Return fnCode(intIndex)
        End Get
        Set(ByVal Value As Object)
            fnCode(intIndex) = Value
        End Set
    End Property

    Public ReadOnly Property fnCodeExists(ByVal strKey As String) As Boolean
        Get
            ' In row mode this reads drRow.Table, so it throws if the object was built with a
            ' Nothing row.
            If blnDataRowTF Then
                If drRow.Table.Columns.Contains(strKey) Then Return True
            Else
                If aryItem.ContainsKey(strKey) Then Return True
            End If
            Return False
        End Get
    End Property
    Public Property fnCode(ByVal intIndex As Integer) As Object
        Set(ByVal Value As Object)
            If blnDataRowTF = False Then
                ' Positions are mapped to keys through the index table, so position 1 reaches the
                ' value stored under "1".
                If aryItemItemIndex.ContainsKey(intIndex) Then
                    aryItem(aryItemItemIndex(intIndex)) = Value
                Else
                    Throw New Exception("인덱스의 범위가 벗어났습니다.")
                End If
            Else
                Try
                    drRow(intIndex) = Value
                Catch ex As Exception
                    Throw ex
                End Try
            End If

        End Set
        Get
            If blnDataRowTF = False Then
                If aryItemItemIndex.ContainsKey(intIndex) Then
                    Return aryItem(aryItemItemIndex(intIndex))
                Else
                    Return Nothing
                End If
            Else
                Return drRow(intIndex)
            End If
        End Get
    End Property
    ''' <summary>
    ''' Returning the text lets combo boxes and list views that hold this object display its name.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return strText
    End Function
    Public Shared Function fnCtype(ByVal obItem As Object) As MyCode
        ' Matches on the type name without regard to case; any other object, including Nothing,
        ' yields Nothing.
        If TypeName(obItem).ToString.ToUpper = "MYCODE" Then
            Return obItem
        Else
            Return Nothing
        End If
    End Function
    Public Shared Function fnCtype(ByVal lvList As ListView) As MyCode
        ' Only the first selected item is examined, and its Tag must hold a MyCode.
        If lvList.SelectedItems.Count = 0 Then
            Return Nothing
        Else
            If TypeName(lvList.SelectedItems(0).Tag).ToString.ToUpper = "MYCODE" Then
                Return lvList.SelectedItems(0).Tag
            Else
                Return Nothing
            End If
        End If
    End Function

    Public Shared Function fnCtype(ByVal cboCombo As ComboBox) As MyCode
        ' Returns the selected item itself when it is a MyCode, or Nothing when nothing is
        ' selected or the item is some other type.
        If cboCombo.SelectedIndex < 0 Then
            Return Nothing
        Else
            If TypeName(cboCombo.SelectedItem).ToString.ToUpper = "MYCODE" Then
                Return cboCombo.SelectedItem
            Else
                Return Nothing
            End If
        End If
    End Function

End Class
