Imports System.Data.SqlClient
Imports System.Data.OleDb

Partial Module Database
#Region "Fill List Controls"

#Region "w/ ID"

    ''' <summary>
    ''' Column 0 must hold an Integer ID. Afterwards control item i maps to l(i -
    ''' ExtraItems.Length), and the extra items have no ID. When no table comes back, l is empty but
    ''' the control keeps its previous items.
    ''' </summary>
    Function FillListControlwithID(ByVal Control As System.Windows.Forms.Control, ByVal SQL As String, ByVal dc As OleDb.OleDbConnection, ByVal FieldIndex As Integer, ByRef l As List(Of Integer), ByVal ParamArray ExtraItems() As String) As Boolean
        'Zeroes List of IDs/Positions
        l.Clear()
        'Call database table
        Dim dt As DataTable = GetDatabaseTable(SQL, dc)
        'If no table was returned,
        If dt Is Nothing Then Exit Function
        'For Each Control Type, fill given data
        With Control
            Try
                ' CheckedListBox derives from ListBox, so the one cast below serves both.
                If TypeOf (Control) Is ListBox Or TypeOf (Control) Is CheckedListBox Then
                    With CType(Control, ListBox)
                        .Items.Clear()
                        'Add extra items (All, None, Please Select One, etc).
                        .Items.AddRange(ExtraItems)
                        'Add database data to end.
                        If dt.Rows.Count > 0 Then
                            For Each dr As DataRow In dt.Rows
                                'Add records based off of specified field.
                                .Items.Add(dr(FieldIndex))
                                'Add database location and record's ID to its own list.
                                l.Add(dr(0))
                            Next
                        End If
                    End With
                ElseIf TypeOf (Control) Is ComboBox Then
                    With CType(Control, ComboBox)
                        .Items.Clear()
                        'Add extra items (All, None, Please Select One, etc).
                        .Items.AddRange(ExtraItems)
                        'Add database data to end.
                        For Each dr As DataRow In dt.Rows
                            'Add records based off of specified field.
                            .Items.Add(dr(FieldIndex))
                            'Add database location and record's ID to its own list.
                            l.Add(dr(0))
                        Next
                    End With
                End If
            Catch ex As Exception
                ' Errors are shown, not raised. The control and l keep whatever rows were added
                ' before the failure.
                MsgBox(ex.Message)
            End Try
        End With
    End Function

    ''' <summary>
    ''' Same contract: column 0 holds the ID, and control item i maps to l(i - ExtraItems.Length).
    ''' </summary>
    Function FillListControlwithIDOLE(ByVal Control As System.Windows.Forms.Control, ByVal SQL As String, ByVal dc As OleDbConnection, ByVal FieldIndex As Integer, ByRef l As List(Of Integer), ByVal ParamArray ExtraItems() As String) As Boolean
        'Zeroes List of IDs/Positions
        l.Clear()
        'Call database table
        Dim dt As DataTable = GetDatabaseTable(SQL, dc)
        'If no table was returned, 
        If dt Is Nothing Then Exit Function
        'For Each Control Type, fill given data
        With Control
            Try
                If TypeOf (Control) Is ListBox Or TypeOf (Control) Is CheckedListBox Then
                    With CType(Control, ListBox)
                        .Items.Clear()
                        'Add extra items (All, None, Please Select One, etc).
                        .Items.AddRange(ExtraItems)
                        'Add database data to end.
                        If dt.Rows.Count > 0 Then
                            For Each dr As DataRow In dt.Rows
                                'Add records based off of specified field.
                                .Items.Add(dr(FieldIndex))
                                'Add database location and record's ID to its own list.
                                l.Add(dr(0))
                            Next
                        End If
                    End With
                ElseIf TypeOf (Control) Is ComboBox Then
                    With CType(Control, ComboBox)
                        .Items.Clear()
                        'Add extra items (All, None, Please Select One, etc).
                        .Items.AddRange(ExtraItems)
                        'Add database data to end.
                        For Each dr As DataRow In dt.Rows
                            'Add records based off of specified field.
                            .Items.Add(dr(FieldIndex))
                            'Add database location and record's ID to its own list.
                            l.Add(dr(0))
                        Next
                    End With
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End With
    End Function

    ''' <summary>
    ''' The dictionary is cleared first, so a null table leaves it empty rather than holding earlier
    ''' entries. Key and v are column positions.
    ''' </summary>
    Function FillDictionaryStrSng(ByRef c As Dictionary(Of String, Single), ByVal SQL As String, ByVal dc As SqlConnection, ByVal Key As Integer, ByVal v As Integer) As Boolean
        With c
            .Clear()
            Dim dt As DataTable = GetDatabaseTable(SQL, dc)
            If dt Is Nothing Then Exit Function
            For Each r As DataRow In dt.Rows
                Try
                    ' Keys are uppercased, so callers must uppercase a key before looking it up. A
                    ' row whose key is null or whose value does not convert to Single is skipped.
                    ' When two keys are equal after uppercasing, Add throws on the second, so the
                    ' first row wins.
                    .Add(StrConv(CStr(r(Key)), VbStrConv.Uppercase), CSng(r(v)))
                Catch ex As Exception

                End Try
            Next
        End With
    End Function

    Function FillDictionaryStrSng(ByRef c As Dictionary(Of String, Single), ByVal SQL As String, ByVal dc As OleDbConnection, ByVal Key As Integer, ByVal v As Integer) As Boolean
        With c
            .Clear()
            Dim dt As DataTable = GetDatabaseTable(SQL, dc)
            If dt Is Nothing Then Exit Function
            For Each r As DataRow In dt.Rows
                Try
                    ' Same rules as the SqlConnection overload: uppercase keys, rows that fail
                    ' conversion skipped, first of any duplicate keys kept.
                    .Add(StrConv(CStr(r(Key)), VbStrConv.Uppercase), CSng(r(v)))
                Catch ex As Exception

                End Try
            Next
        End With
    End Function

    Function FillDictionaryStrStr(ByRef c As Dictionary(Of String, String), ByVal SQL As String, ByVal dc As SqlConnection, ByVal Key As Integer, ByVal v As Integer) As Boolean
        With c
            .Clear()
            Dim dt As DataTable = GetDatabaseTable(SQL, dc)
            If dt Is Nothing Then Exit Function
            For Each r As DataRow In dt.Rows
                Try
                    ' Keys are uppercased for lookups. A null key or value fails CStr and that row
                    ' is skipped, and of two keys equal after uppercasing only the first is kept.
                    .Add(StrConv(CStr(r(Key)), VbStrConv.Uppercase), CStr(r(v)))
                Catch ex As Exception

                End Try
            Next
        End With
    End Function

    Function FillDictionaryStrStr(ByRef c As Dictionary(Of String, String), ByVal SQL As String, ByVal dc As OleDbConnection, ByVal Key As Integer, ByVal v As Integer) As Boolean
        With c
            .Clear()
            Dim dt As DataTable = GetDatabaseTable(SQL, dc)
            If dt Is Nothing Then Exit Function
            For Each r As DataRow In dt.Rows
                Try
                    ' Same rules as the SqlConnection overload: uppercase keys, rows that fail
                    ' conversion skipped, first duplicate kept.
                    .Add(StrConv(CStr(r(Key)), VbStrConv.Uppercase), CStr(r(v)))
                Catch ex As Exception

                End Try
            Next
        End With
    End Function

    ''' <summary>
    ''' As with the Integer version, but IDs are kept as strings. Control item i maps to l(i -
    ''' ExtraItems.Length).
    ''' </summary>
    Function FillListControlwithStringID(ByVal Control As System.Windows.Forms.Control, ByVal SQL As String, ByVal dc As SqlConnection, ByVal FieldIndex As Integer, ByRef l As List(Of String), ByVal ParamArray ExtraItems() As String) As Boolean
        'Zeroes List of IDs/Positions
        l.Clear()
        'Call database table
        Dim dt As DataTable = GetDatabaseTable(SQL, dc)
        'If no table was returned,
        If dt Is Nothing Then Exit Function
        'For Each Control Type, fill given data
        With Control
            Try
                If TypeOf (Control) Is ListBox Or TypeOf (Control) Is CheckedListBox Then
                    With CType(Control, ListBox)
                        .Items.Clear()
                        'Add extra items (All, None, Please Select One, etc).
                        .Items.AddRange(ExtraItems)
                        'Add database data to end.
                        If dt.Rows.Count > 0 Then
                            For Each dr As DataRow In dt.Rows
                                'Add records based off of specified field.
                                .Items.Add(dr(FieldIndex))
                                'Add database location and record's ID to its own list.
                                l.Add(dr(0))
                            Next
                        End If
                    End With
                ElseIf TypeOf (Control) Is ComboBox Then
                    With CType(Control, ComboBox)
                        .Items.Clear()
                        'Add extra items (All, None, Please Select One, etc).
                        .Items.AddRange(ExtraItems)
                        'Add database data to end.
                        For Each dr As DataRow In dt.Rows
                            'Add records based off of specified field.
                            .Items.Add(dr(FieldIndex))
                            'Add database location and record's ID to its own list.
                            l.Add(dr(0))
                        Next
                    End With
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End With
    End Function

    ''' <summary>
    ''' Same contract as the SqlConnection overload, with string IDs taken from column 0.
    ''' </summary>
    Function FillListControlwithStringID(ByVal Control As System.Windows.Forms.Control, ByVal SQL As String, ByVal dc As OleDb.OleDbConnection, ByVal FieldIndex As Integer, ByRef l As List(Of String), ByVal ParamArray ExtraItems() As String) As Boolean
        'Zeroes List of IDs/Positions
        l.Clear()
        'Call database table
        Dim dt As DataTable = GetDatabaseTable(SQL, dc)
        'If no table was returned,
        If dt Is Nothing Then Exit Function
        'For Each Control Type, fill given data
        With Control
            Try
                If TypeOf (Control) Is ListBox Or TypeOf (Control) Is CheckedListBox Then
                    With CType(Control, ListBox)
                        .Items.Clear()
                        'Add extra items (All, None, Please Select One, etc).
                        .Items.AddRange(ExtraItems)
                        'Add database data to end.
                        If dt.Rows.Count > 0 Then
                            For Each dr As DataRow In dt.Rows
                                'Add records based off of specified field.
                                .Items.Add(dr(FieldIndex))
                                'Add database location and record's ID to its own list.
                                l.Add(dr(0))
                            Next
                        End If
                    End With
                ElseIf TypeOf (Control) Is ComboBox Then
                    With CType(Control, ComboBox)
                        .Items.Clear()
                        'Add extra items (All, None, Please Select One, etc).
                        .Items.AddRange(ExtraItems)
                        'Add database data to end.
                        For Each dr As DataRow In dt.Rows
                            'Add records based off of specified field.
                            .Items.Add(dr(FieldIndex))
                            'Add database location and record's ID to its own list.
                            l.Add(dr(0))
                        Next
                    End With
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End With
    End Function

#End Region

#Region "Just Fill"

    ''' <summary>
    ''' Control must be a DataGridView. A null table sets DataSource to Nothing and empties the
    ''' grid.
    ''' </summary>
    Function FillTable(ByVal Control As System.Windows.Forms.Control, ByVal SQL As String, ByVal dc As SqlConnection) As Boolean
        Dim dt As DataTable = GetDatabaseTable(SQL, dc)
        CType(Control, DataGridView).DataSource = dt
    End Function

    Function FillTable(ByVal Control As System.Windows.Forms.Control, ByVal SQL As String, ByVal dc As OleDbConnection) As Boolean
        Dim dt As DataTable = GetDatabaseTable(SQL, dc)
        CType(Control, DataGridView).DataSource = dt
    End Function

    ''' <summary>
    ''' The grid is hidden only when no table comes back. An empty table still shows it with no
    ''' rows.
    ''' </summary>
    Function FillJustTable(ByVal Control As System.Windows.Forms.Control, ByVal SQL As String, ByVal dc As SqlConnection) As Boolean
        Dim dt As DataTable = GetDatabaseTable(SQL, dc)
        If dt Is Nothing Then
            Control.Visible = False
            Exit Function
        End If
        CType(Control, DataGridView).DataSource = dt
        Control.Visible = True
    End Function

    Function FillJustTable(ByVal Control As System.Windows.Forms.Control, ByVal SQL As String, ByVal dc As OleDbConnection) As Boolean
        Dim dt As DataTable = GetDatabaseTable(SQL, dc)
        If dt Is Nothing Then
            Control.Visible = False
            Exit Function
        End If
        CType(Control, DataGridView).DataSource = dt
        Control.Visible = True
    End Function

    Function FillJustTable(ByVal Control As System.Windows.Forms.Control, ByVal SQL As String, ByVal dc As OleDbConnection, ByVal cl() As String) As Boolean
        Dim dt As DataTable = GetDatabaseTable(SQL, dc) 'Call the database table.
        ' Unlike the overloads above, an empty result also hides the grid.
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            Control.Visible = False
            Exit Function
        End If 'Check to if there are no rows returned by database. If nothing was returned, hide the grid and exit.

        With CType(Control, DataGridView) 'If there is data to enter, set with their respective values.
            ' Rows.Clear raises an exception while the grid has a DataSource, so the grid must be
            ' unbound here.
            .Rows.Clear() 'Clear out rows.
            ' Adds one blank row for each table row, so grid row J lines up with table row J.
            .Rows.Add(dt.Rows.Count) 'Add the required amount of rows.

            For I As Integer = 0 To .Columns.Count - 1
                For J As Integer = 0 To dt.Rows.Count - 1
                    ' Grid column names must equal table column names, because a grid column with
                    ' no table column of that name makes Item throw. Names listed in cl mark combo
                    ' columns whose items have the form "value:text".
                    If Array.IndexOf(cl, .Columns(I).Name) >= 0 Then 'If the given column is a combobox cell,
                        ' Every item of a listed combo column must be a String, or the conversion
                        ' to Temp fails.
                        For Each Temp As String In CType(.Rows(J).Cells(I), DataGridViewComboBoxCell).Items 'Interate through its items.
                            ' The colon after the database value keeps prefixes apart. For value 3
                            ' with items "3:Math" and "30:Art", only "3:Math" starts with "3:".
                            ' The first match wins, and a cell with no match keeps its default
                            ' value.
                            If Temp.StartsWith(dt.Rows(J).Item(.Columns(I).Name) & ":") Then 'Set current index to the value that starts with the database value (Makes searching for a value easy).
                                .Rows(J).Cells(I).Value = Temp
                                Exit For
                            End If
                        Next
                    Else
                        .Rows(J).Cells(I).Value = dt.Rows(J).Item(.Columns(I).Name) 'Add value.
                    End If
                Next
            Next

            Control.Visible = True 'Reveal Grid.
        End With
    End Function

#End Region

#Region "Name Only"

    ''' <summary>
    ''' In the ComboBox branch each value is joined with "" so items are stored as Strings. The
    ''' ListBox branch keeps the raw field values.
    ''' </summary>
    Function FillListControl(ByVal Control As System.Windows.Forms.Control, ByVal SQL As String, ByVal dc As SqlConnection, ByVal FieldIndex As Integer, ByVal ParamArray ExtraItems() As String) As Boolean
        'Call database table
        Dim dt As DataTable = GetDatabaseTable(SQL, dc)
        'For Each Control Type, fill given data
        If TypeOf (Control) Is ListBox Or TypeOf (Control) Is CheckedListBox Then
            With CType(Control, ListBox)
                ' Items are cleared before the null check, so a null table leaves the control
                ' empty.
                .Items.Clear()
                'Do nothing if no data table
                If dt Is Nothing Then Exit Function
                ' Failures in this branch are swallowed silently, while the ComboBox branch shows
                ' them.
                Try
                    'Add extra items (All, None, Please Select One, etc).
                    If ExtraItems.Length > 0 AndAlso ExtraItems(0) > "" Then .Items.AddRange(ExtraItems)
                    'Add database data to end.
                    If dt.Rows.Count > 0 Then
                        For Each dr As DataRow In dt.Rows
                            'Add records based off of specified field.
                            .Items.Add(dr(FieldIndex))
                        Next
                    End If
                Catch ex As Exception

                End Try
            End With
        ElseIf TypeOf (Control) Is ComboBox Then
            With CType(Control, ComboBox)
                .Items.Clear()
                'Do nothing if no data table
                If dt Is Nothing Then Exit Function
                Try
                    'Add extra items (All, None, Please Select One, etc).
                    .Items.AddRange(ExtraItems)
                    'Add database data to end.
                    If dt.Rows.Count > 0 Then
                        For Each dr As DataRow In dt.Rows
                            'Add records based off of specified field.
                            .Items.Add(dr(FieldIndex) & "") 'Appending a zero length string allows some types of data where the DataTable may try to return an actual integer instead of a string when using DR(FieldIndex) directly. Weird.
                        Next
                    End If
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            End With
        End If
    End Function

    Function FillListControl(ByVal Control As System.Windows.Forms.Control, ByVal SQL As String, ByVal dc As OleDbConnection) As Boolean
        'Fills from the first field.
        Return FillListControl(Control, SQL, dc, 0)
    End Function

    Function FillListControl(ByVal Control As System.Windows.Forms.Control, ByVal SQL As String, ByVal dc As OleDbConnection, ByVal FieldIndex As Integer, ByVal ParamArray ExtraItems() As String) As Boolean
        'Call database table
        Dim dt As DataTable = GetDatabaseTable(SQL, dc)
        'For Each Control Type, fill given data
        If TypeOf (Control) Is ListBox Or TypeOf (Control) Is CheckedListBox Then
            With CType(Control, ListBox)
                .Items.Clear()
                'Do nothing if no data table
                If dt Is Nothing Then Exit Function
                Try
                    'Add extra items (All, None, Please Select One, etc).
                    If ExtraItems.Length > 0 AndAlso ExtraItems(0) > "" Then .Items.AddRange(ExtraItems)
                    'Add database data to end.
                    If dt.Rows.Count > 0 Then
                        For Each dr As DataRow In dt.Rows
                            'Add records based off of specified field.
                            .Items.Add(dr(FieldIndex))
                        Next
                    End If
                Catch ex As Exception

                End Try
            End With
        ElseIf TypeOf (Control) Is ComboBox Then
            With CType(Control, ComboBox)
                .Items.Clear()
                'Do nothing if no data table
                If dt Is Nothing Then Exit Function
                Try
                    'Add extra items (All, None, Please Select One, etc).
                    .Items.AddRange(ExtraItems)
                    'Add database data to end.
                    If dt.Rows.Count > 0 Then
                        For Each dr As DataRow In dt.Rows
                            'Add records based off of specified field.
                            .Items.Add(dr(FieldIndex) & "") 'Appending a zero length string allows some types of data where the DataTable may try to return an actual integer instead of a string when using DR(FieldIndex) directly. Weird.
                        Next
                    End If
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            End With
        End If
    End Function

#End Region

#End Region

#Region "Lookup a Value"

    Function LookUpInfo(ByVal SQL As String, ByVal FieldIndex As Integer, ByVal RowIndex As Integer, ByVal dc As SqlConnection) As Object
        'Attempts to the the information in the given field / location.
        Dim dt As DataTable = GetDatabaseTable(SQL, dc)
        ' OrElse binds looser than Or, so when dt is Nothing the left side is True and dt.Rows is
        ' never read. This test lets a RowIndex equal to the row count through, and the next line
        ' stops it.
        If dc Is Nothing Or dt Is Nothing Or RowIndex < 0 OrElse dt.Rows.Count < RowIndex Then Return Nothing
        ' With 3 rows, RowIndex 3 passes the test above and is turned away here. Valid indexes are
        ' 0 to 2.
        If dt.Rows.Count <= RowIndex Then Return Nothing
        ' A missing row gives Nothing, but a row whose field is null gives DBNull.Value, so
        ' callers must test for both.
        Return dt.Rows(RowIndex).Item(FieldIndex)
    End Function

    Function LookUpInfo(ByVal SQL As String, ByVal FieldIndex As Integer, ByVal RowIndex As Integer, ByVal dc As OleDbConnection) As Object
        'Attempts to the the information in the given field / location.
        Dim dt As DataTable = GetDatabaseTable(SQL, dc)
        ' Same two-step bounds test as the SqlConnection overload above.
        If dc Is Nothing Or dt Is Nothing Or RowIndex < 0 OrElse dt.Rows.Count < RowIndex Then Return Nothing
        If dt.Rows.Count <= RowIndex Then Return Nothing
        Return dt.Rows(RowIndex).Item(FieldIndex)
    End Function

    Function LookUpInfo(ByVal SQL As String, ByVal FieldIndex As String, ByVal RowIndex As Integer, ByVal dc As SqlConnection) As Object
        'Attempts to the the information in the given field / location.
        Dim dt As DataTable = GetDatabaseTable(SQL, dc)
        ' Both bounds are checked in one test here. FieldIndex is a column name, and a name not in
        ' the table makes Item throw.
        If dc Is Nothing Or dt Is Nothing Or RowIndex < 0 OrElse dt.Rows.Count <= RowIndex Then Return Nothing
        Return dt.Rows(RowIndex).Item(FieldIndex)
    End Function

    Function LookUpInfo(ByVal SQL As String, ByVal FieldIndex As String, ByVal RowIndex As Integer, ByVal dc As OleDbConnection) As Object
        'Attempts to the the information in the given field / location.
        Dim dt As DataTable = GetDatabaseTable(SQL, dc)
        If dc Is Nothing Or dt Is Nothing Or RowIndex < 0 OrElse dt.Rows.Count <= RowIndex Then Return Nothing
        Return dt.Rows(RowIndex).Item(FieldIndex)
    End Function

    Function FindRecords(ByVal SQL As String, ByVal dc As SqlConnection) As Integer
        'Number of records found.
        Dim dt As DataTable = GetDatabaseTable(SQL, dc)
        ' Zero covers both no matching rows and no table, so callers cannot tell them apart. The
        ' count is taken after the whole result is loaded.
        If dc Is Nothing Or dt Is Nothing Then Return 0
        Return dt.Rows.Count
    End Function

    Function FindRecords(ByVal SQL As String, ByVal dc As OleDbConnection) As Integer
        'Number of records found.
        Dim dt As DataTable = GetDatabaseTable(SQL, dc)
        ' Same as the SqlConnection overload: zero means either no rows or no table.
        If dc Is Nothing Or dt Is Nothing Then Return 0
        Return dt.Rows.Count
    End Function

#End Region


End Module
