''' <summary>
''' Builds typed DataGridView columns (text box, combo box, check box, button) and adds them to a
''' grid, and sets up a grid's behaviour before its columns are added. Every column builder follows
''' the same pattern: the column's Name equals the data property name, its width is raised to at
''' least the minimum width, and it is shown only when the requested width is above zero, so width 0
''' gives a hidden bound column. fnInitGrid turns off AutoGenerateColumns, so the grid shows only
''' columns added through these builders, and it also switches on virtual mode and sets a starting
''' row count.
''' </summary>
Public Class DF_DGV

    Public Shared Sub fnColumnsAddTextBox(ByVal cGridView As DataGridView, _
                                          ByVal pDataPropertyName As String, _
                                          Optional ByVal pHeaderText As String = "", _
                                          Optional ByVal pWith As Integer = 0, _
                                          Optional ByVal pAlignment As System.Windows.Forms.DataGridViewContentAlignment = DataGridViewContentAlignment.MiddleLeft, _
                                          Optional ByVal pTextFormat As String = "", _
                                          Optional ByVal pReadOnly As Boolean = True, _
                                          Optional ByVal pMaxInputLength As Integer = 1000, _
                                          Optional ByVal pMinimumWith As Integer = 20, _
                                          Optional ByVal pAutoSizeMode As System.Windows.Forms.DataGridViewAutoSizeColumnMode = DataGridViewAutoSizeColumnMode.NotSet, _
                                          Optional ByVal pSortMode As DataGridViewColumnSortMode = DataGridViewColumnSortMode.Automatic)

        Dim cDtGgC As New DataGridViewTextBoxColumn

        ' A text column without a header caption shows its data property name instead.
        If pHeaderText.Length = 0 Then pHeaderText = pDataPropertyName

        With cDtGgC
            .MinimumWidth = pMinimumWith
            ' MinimumWidth is set first and the larger of the two values is taken, so Width is
            ' never below it.
            .Width = Math.Max(pWith, pMinimumWith)
            .DataPropertyName = pDataPropertyName
            .HeaderText = pHeaderText
            ' Because Name matches the data field, code can find the column by field name through
            ' Columns(name).
            .Name = pDataPropertyName
            .MaxInputLength = pMaxInputLength
            .ReadOnly = pReadOnly
            .DefaultCellStyle.Format = pTextFormat
            .Resizable = DataGridViewTriState.True
            .AutoSizeMode = pAutoSizeMode
            .SortMode = pSortMode
            .DefaultCellStyle.Alignment = pAlignment

            ' Width 0 still creates and binds the column but hides it, so its values stay
            ' reachable from code.
            .Visible = (pWith > 0)
            ' Only text columns get a Tag: a MyCode made from "1" and the same format string given
            ' to DefaultCellStyle.
            .Tag = New MyCode("1", pTextFormat)

        End With

        cGridView.Columns.Add(cDtGgC)

    End Sub

    Public Shared Sub fnColumnsAddComboBox(ByVal cGridView As DataGridView, _
                                            ByVal pDataPropertyName As String, _
                                            ByVal pHeaderText As String, _
                                            ByVal pWith As Integer, _
                                            ByVal pDataTable As DataTable, _
                                            ByVal pDisplayMember As String, _
                                            ByVal pValueMember As String, _
                                            Optional ByVal pAlignment As System.Windows.Forms.DataGridViewContentAlignment = DataGridViewContentAlignment.MiddleLeft, _
                                            Optional ByVal pTextFormat As String = "", _
                                            Optional ByVal pReadOnly As Boolean = True, _
                                            Optional ByVal pMinimumWith As Integer = 20, _
                                            Optional ByVal pAutoSizeMode As System.Windows.Forms.DataGridViewAutoSizeColumnMode = DataGridViewAutoSizeColumnMode.NotSet, _
                                            Optional ByVal pSortMode As DataGridViewColumnSortMode = DataGridViewColumnSortMode.NotSortable)
        ' Without a lookup table no combo column is added at all, so later lookups by this name
        ' will not find it.
        If pDataTable Is Nothing Then
        Else
            Dim dtGgC As New DataGridViewComboBoxColumn

            With dtGgC
                .MinimumWidth = pMinimumWith
                .Width = Math.Max(pWith, pMinimumWith)
                .AutoSizeMode = pAutoSizeMode

                .DataPropertyName = pDataPropertyName
                .HeaderText = pHeaderText
                .Name = pDataPropertyName
                ' Cell values are matched against the ValueMember field of pDataTable and shown
                ' through its DisplayMember field.
                .DataSource = pDataTable
                .DisplayMember = pDisplayMember
                .ValueMember = pValueMember
                .ReadOnly = pReadOnly
                .SortMode = pSortMode
                .DefaultCellStyle.Alignment = pAlignment

                .Visible = (pWith > 0)
            End With

            cGridView.Columns.AddRange(dtGgC)

        End If

    End Sub

    Public Shared Sub fnColumnsAddCheckBox(ByVal cGridView As DataGridView, _
                                          ByVal pDataPropertyName As String, _
                                          ByVal pHeaderText As String, _
                                          Optional ByVal pWith As Integer = 20, _
                                          Optional ByVal pTrueValue As String = "", _
                                          Optional ByVal pFalseValue As String = "", _
                                          Optional ByVal pAlignment As System.Windows.Forms.DataGridViewContentAlignment = DataGridViewContentAlignment.MiddleLeft, _
                                          Optional ByVal pTextFormat As String = "", _
                                          Optional ByVal pReadOnly As Boolean = False, _
                                          Optional ByVal pMinimumWith As Integer = 20, _
                                          Optional ByVal pAutoSizeMode As System.Windows.Forms.DataGridViewAutoSizeColumnMode = DataGridViewAutoSizeColumnMode.NotSet, _
                                          Optional ByVal pSortMode As DataGridViewColumnSortMode = DataGridViewColumnSortMode.Automatic)
        Dim dtGgC As New DataGridViewCheckBoxColumn

        With dtGgC
            .MinimumWidth = pMinimumWith
            .Width = Math.Max(pWith, pMinimumWith)
            .AutoSizeMode = pAutoSizeMode
            .DataPropertyName = pDataPropertyName
            .HeaderText = pHeaderText
            .Name = pDataPropertyName
            ' Two states only; a DBNull cell value is what the column treats as indeterminate.
            .ThreeState = False
            .IndeterminateValue = DBNull.Value
            ' Custom true and false values are set only when given; otherwise the column keeps its
            ' Boolean defaults, which the bound data must then match.
            If pTrueValue.Length > 0 Then .TrueValue = pTrueValue
            If pFalseValue.Length > 0 Then .FalseValue = pFalseValue
            .ReadOnly = pReadOnly
            .SortMode = pSortMode
            .DefaultCellStyle.Alignment = pAlignment

            .Visible = (pWith > 0)

        End With

        cGridView.Columns.AddRange(dtGgC)

    End Sub

    Public Shared Sub fnColumnsAddButton(ByVal cGridView As DataGridView, _
                                         ByVal pDataPropertyName As String, _
                                         ByVal pTrueValue As String, _
                                         ByVal pFalseValue As String, _
                                         ByVal pHeaderText As String, _
                                         ByVal pWith As Integer, _
                                         Optional ByVal pToolTipText As String = "", _
                                         Optional ByVal pAlignment As System.Windows.Forms.DataGridViewContentAlignment = DataGridViewContentAlignment.MiddleLeft, _
                                         Optional ByVal pTextFormat As String = "", _
                                         Optional ByVal pReadOnly As Boolean = True, _
                                         Optional ByVal pMinimumWith As Integer = 20, _
                                         Optional ByVal pAutoSizeMode As System.Windows.Forms.DataGridViewAutoSizeColumnMode = DataGridViewAutoSizeColumnMode.NotSet, _
                                         Optional ByVal pSortMode As DataGridViewColumnSortMode = DataGridViewColumnSortMode.NotSortable)

        Dim dtGgC As New DataGridViewButtonColumn

        With dtGgC
            .MinimumWidth = pMinimumWith
            .Width = Math.Max(pWith, pMinimumWith)
            .AutoSizeMode = pAutoSizeMode
            ' Each button shows the bound field's value as its caption.
            .DataPropertyName = pDataPropertyName
            .HeaderText = pHeaderText
            .Name = pDataPropertyName
            .ToolTipText = pToolTipText
            .ReadOnly = pReadOnly
            .SortMode = pSortMode
            .DefaultCellStyle.Alignment = pAlignment
            .Visible = (pWith > 0)
        End With

        cGridView.Columns.AddRange(dtGgC)

    End Sub

    Public Shared Sub fnInitGrid(ByVal xObj As DataGridView, _
                                Optional ByVal pAllowDeleteRows As Boolean = False, _
                                Optional ByVal pAllowAddRows As Boolean = False, _
                                Optional ByVal pMultiSelected As Boolean = False, _
                                Optional ByVal pSelectionMode As DataGridViewSelectionMode = DataGridViewSelectionMode.FullRowSelect, _
                                Optional ByVal pReadOnly As Boolean = True, _
                                Optional ByVal pRowHeadersVisible As Boolean = True, _
                                Optional ByVal pDefaultRowCount As Integer = 1)

        Dim dgv As DataGridView = xObj
        With dgv
            ' Every grid passed here gets this same Name, replacing the one it had before.
            .Name = "목록"
            .AllowUserToOrderColumns = False
            .AllowUserToDeleteRows = pAllowDeleteRows
            .AllowUserToAddRows = pAllowAddRows
            .AlternatingRowsDefaultCellStyle.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
            ' Columns must come from the fnColumnsAdd methods, because automatic generation from a
            ' data source is turned off.
            .AutoGenerateColumns = False
            .MultiSelect = pMultiSelected
            .SelectionMode = pSelectionMode
            ' In virtual mode the grid asks for unbound cell values through its CellValueNeeded
            ' event instead of storing them.
            .VirtualMode = True
            .ReadOnly = pReadOnly
            ' RowCount can only be set while no DataSource is bound, so this call has to come
            ' before any binding.
            .RowCount = pDefaultRowCount
            .RowHeadersVisible = pRowHeadersVisible
        End With

    End Sub

End Class
