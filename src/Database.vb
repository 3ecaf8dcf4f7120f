' Shared helpers for a Windows Forms program: module-wide settings and connections, loading of
' database connections at startup, menu picture-box buttons, Excel range borders, and data-access
' wrappers over both SqlClient and OleDb. LoadDatabase reads a settings text file and opens
' dcSchool and dcAdmissions, which callers then pass into GetDatabaseTable, GetDataset,
' UpdateDatabaseTable and the FillListControl helpers. The query and update wrappers catch errors
' and report them as Nothing or an empty string, so callers must test the result.
' AddStandardChildWindow names each button by its position, and ShowStandardChildWindow reads that
' position back from the name to choose an action. The Create*Command builders produce SQL with
' positional ? markers, whose parameters must be added in the same column order.
Imports System.Data.OleDb
Imports System.Math
Imports Microsoft.Office.Interop
Imports System.Data.SqlClient.SqlConnection


Partial Module Database
    ''' <summary>
    ''' Used by FreezeControl and UnFreezeControl to switch a control's redrawing off and on.
    ''' </summary>
    Private Declare Auto Function SendMessage Lib "user32.dll" Alias "SendMessage" (ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr

    Friend stffcode, stfflogincode As String
    ''' <summary>
    ''' LoadDatabase assigns and opens dcSchool and dcAdmissions and leaves them open, so later
    ''' queries reuse them without reopening.
    ''' </summary>
    Public dcSchool, dcAdmissions, dcWeb, dcExams As System.Data.OleDb.OleDbConnection
    Public Daydates(,) As Object
    ''' <summary>
    ''' Only DPCount has an initializer (1); Maxdays, Maxlessons and MaxBookingDays start at 0.
    ''' </summary>
    Public Maxdays, Maxlessons, MaxBookingDays As Integer, DPCount As Integer = 1
    Public ColourShade As Single
    Public DateRange, DateAddRange, emailpassword As String
    Public DeleteOldPics As Boolean
    Public ProgramLocation, AdmissionPictures, PastoralRoot As String
    Public dServerDate As DateTime
    Public stLessons As New DataGridViewCellStyle
    Public stLessonsAlternate As New DataGridViewCellStyle
    Public stBreaks As New DataGridViewCellStyle
    Public stBreaksLight As New DataGridViewCellStyle
    Public stDescriptions As New DataGridViewCellStyle
    Public stOwnBooking As New DataGridViewCellStyle
    Public stOtherBooking As New DataGridViewCellStyle
    Public stDoubleBooked As New DataGridViewCellStyle
    Public DataChanged As Boolean = False
    Public ImageDisposeList As New List(Of String)
    Public MailServer As String
    Public MailPort As Integer
    Public MailAuthenticated As Boolean
    Public imlSmall As New ImageList
    Public NewEmail As EmailComposition
    Public LicenceEmail As String
    Public LicenceCode As String
    Public LicenceDate As Date
    Public LicenceSchool As String
    Public Licenced As Boolean
    Public WebsiteDown As Boolean
    Public StaffFTE As Integer

    ''' <summary>
    ''' Trims any trailing backslash so that callers can append "\name" without doubling it. For
    ''' example, a startup path of "C:\" becomes "C:", which gives "C:\SAData.accdb".
    ''' </summary>
    Private Function AppPath() As String
        Dim TextBoxText As String = Application.StartupPath
        Return TextBoxText.TrimEnd(New Char() {"\"c})
    End Function

    Public Function FreezeControl(ByVal c As Control) As Boolean
        ' A zero wParam turns redrawing off. The control stays unpainted until UnFreezeControl is
        ' called on it, so the two calls must be paired.
        SendMessage(c.Handle, WM_SETREDRAW, IntPtr.Zero, IntPtr.Zero)
    End Function

    Public Function UnFreezeControl(ByVal c As Control) As Boolean
        ' A nonzero wParam (-1 here) turns redrawing back on. Refresh then repaints the changes
        ' made while the control was frozen.
        SendMessage(c.Handle, WM_SETREDRAW, (New IntPtr(-1)), IntPtr.Zero)
        c.Refresh()
    End Function


    ''' <summary>
    ''' Returns False if either database fails to open. A settings file with fewer than six lines
    ''' makes LineInput throw outside the Catch, so that exception reaches the caller after the
    ''' Finally has closed the file.
    ''' </summary>
    Public Function LoadDatabase() As Boolean
        ' Loads in the Database after start up

        FileOpen(1, "DatabaseLocation.txt", OpenMode.Input)
        Dim S1, S2, S3, S4 As String
        Try
            S1 = LineInput(1)
            S2 = LineInput(1)
            ' The third line goes into S4 and the fourth into S3. Of the first four lines, only S2
            ' is used below.
            S4 = LineInput(1)
            S3 = LineInput(1)
            ProgramLocation = LineInput(1)
            AdmissionPictures = LineInput(1)
        Finally
            FileClose(1)
        End Try


        'Construct school connection & try to open it
        dcSchool = New System.Data.OleDb.OleDbConnection(" Provider=Microsoft.ACE.OLEDB.12.0;Data Source=""" & AppPath() & "\SAData.accdb""")
        Try
            dcSchool.Open()
            ' A check that runs after Open succeeds. A failed Open throws and is handled by the
            ' Catch instead.
            If dcSchool.State <> ConnectionState.Open Then
                Return False
            End If
            ' The admissions database is named on the second line of DatabaseLocation.txt.
            dcAdmissions = New System.Data.OleDb.OleDbConnection(" Provider=Microsoft.ACE.OLEDB.12.0;Data Source=""" & AppPath() & "\" & S2 & """")
            dcAdmissions.Open()
        Catch ex As Exception
            ' Shows the error through the legacy Err object, which the Catch fills alongside ex.
            MsgBox(Err.Description)
            Err.Clear()
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Builds one 48x48 picture-box button in the menu's group box, stacked 50 pixels below the
    ''' previous control. The box is parented before the count is read, so it counts itself: the
    ''' first box gets Top 10 and the name "SPic0", and the second gets Top 60 and "SPic1". The
    ''' count covers every control in the group box, not only these buttons. The function is
    ''' untyped, so it returns Object, here always True.
    ''' </summary>
    Public Function AddStandardChildWindow(ByVal I As Integer, ByVal s As String, ByVal t As String)
        Dim MDIImage As New PictureBox
        MDIImage.Parent = frmMenu.gbStandard
        MDIImage.Top = 10 + (frmMenu.gbStandard.Controls.Count - 1) * 50
        MDIImage.Left = 10
        MDIImage.Width = 48
        MDIImage.Height = 48
        ' The tag text t is what the hover handler shows in lblMessage.
        MDIImage.Tag = t
        MDIImage.SizeMode = PictureBoxSizeMode.Zoom
        MDIImage.Visible = True
        MDIImage.Text = s
        MDIImage.Name = "SPic" & CStr(frmMenu.gbStandard.Controls.Count - 1)
        If frmMenu.imlButtons.Images.Count > I Then
            MDIImage.Image = frmMenu.imlButtons.Images(I)
        ElseIf frmMenu.imlButtons.Images.Count > 0 Then
            MDIImage.Image = frmMenu.imlButtons.Images(0)
        End If
        AddHandler MDIImage.Click, AddressOf ShowStandardChildWindow
        AddHandler MDIImage.MouseEnter, AddressOf HighlightStandardChildWindow
        AddHandler MDIImage.MouseLeave, AddressOf ClearStandardChildWindow
        Return True
    End Function

    Public Sub HighlightStandardChildWindow(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim item As PictureBox = CType(sender, PictureBox)
        item.BackColor = Color.LightSteelBlue
        ' A late-bound read of Tag, which needs Option Strict off.
        frmMenu.lblMessage.Text = sender.tag
    End Sub

    Public Sub ClearStandardChildWindow(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim item As PictureBox = CType(sender, PictureBox)
        item.BackColor = Color.Transparent
        frmMenu.lblMessage.Text = ""
    End Sub

    ''' <summary>
    ''' A variant for controls that only need the hover message and no back-colour change.
    ''' </summary>
    Public Sub HighlightChildWindow(ByVal sender As Object, ByVal e As System.EventArgs)
        frmMenu.lblMessage.Text = sender.tag
    End Sub

    Public Sub ClearChildWindow(ByVal sender As Object, ByVal e As System.EventArgs)
        frmMenu.lblMessage.Text = ""
    End Sub

    Public Sub ShowStandardChildWindow(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' Reads the single character after "SPic" as the case number. For example, "SPic3"
            ' gives 3, which goes to butClose_Click. Only that one character is read, so the case
            ' comes from the index's first digit.
            Select Case Val(sender.name.ToString.Chars(4))
                Case 0
                    ' The result is only shown if CreateForm returns a form. A Nothing result is
                    ' skipped quietly.
                    Dim frmtisplash As SAForm = CType(CreateForm("frmSplash", "F"), SAForm)
                    If Not frmtisplash Is Nothing Then
                        frmtisplash.StartFlag = ""
                        frmtisplash.MdiParent = frmMenu
                        frmtisplash.Show()
                        frmtisplash.WindowState = FormWindowState.Maximized
                    End If
                Case 1 ' close system
                    End
                Case 2
                    frmMenu.butCloseAll_Click(sender, e)
                Case 3
                    frmMenu.butClose_Click(sender, e)
                ' Three buttons share one handler and pass their own sender on to it.
                Case 4, 5, 6
                    frmMenu.ExportPrint(sender, e)
            End Select
        Catch ex As Exception
            MsgBox(sender.name & ":" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Gives the range a double, medium-weight outer frame and hairline continuous lines between
    ''' its inner cells.
    ''' </summary>
    Public Sub FormatExcel(ByVal r As Excel.Range)


        With r.Borders(Excel.XlBordersIndex.xlEdgeLeft)
            .LineStyle = Excel.XlLineStyle.xlDouble
            .ColorIndex = 0
            .TintAndShade = 0
            .Weight = Excel.XlBorderWeight.xlMedium
        End With
        With r.Borders(Excel.XlBordersIndex.xlEdgeRight)
            .LineStyle = Excel.XlLineStyle.xlDouble
            .ColorIndex = 0
            .TintAndShade = 0
            .Weight = Excel.XlBorderWeight.xlMedium
        End With
        With r.Borders(Excel.XlBordersIndex.xlEdgeTop)
            .LineStyle = Excel.XlLineStyle.xlDouble
            .ColorIndex = 0
            .TintAndShade = 0
            .Weight = Excel.XlBorderWeight.xlMedium
        End With
        With r.Borders(Excel.XlBordersIndex.xlEdgeBottom)
            .LineStyle = Excel.XlLineStyle.xlDouble
            .ColorIndex = 0
            .TintAndShade = 0
            .Weight = Excel.XlBorderWeight.xlMedium
        End With
        With r.Borders(Excel.XlBordersIndex.xlInsideHorizontal)
            .LineStyle = Excel.XlLineStyle.xlContinuous
            .ColorIndex = 0
            .TintAndShade = 0
            .Weight = Excel.XlBorderWeight.xlHairline
        End With
        With r.Borders(Excel.XlBordersIndex.xlInsideVertical)
            .LineStyle = Excel.XlLineStyle.xlContinuous
            .ColorIndex = 0
            .TintAndShade = 0
            .Weight = Excel.XlBorderWeight.xlHairline
        End With
    End Sub

    ''' <summary>
    ''' Fill opens a closed connection itself and restores it afterwards, so dc may be open or
    ''' closed. Any failure, including bad SQL, is swallowed and returns Nothing.
    ''' </summary>
    Public Function GetDatabaseTable(ByVal SQL As String, ByVal dc As SqlClient.SqlConnection) As System.Data.DataTable
        ' Return table based on the SQL command given, returning nothing if it fails
        Dim da As SqlClient.SqlDataAdapter
        Dim dt As DataTable = Nothing
        Try
            da = New SqlClient.SqlDataAdapter(SQL, dc)
            da.SelectCommand.CommandText = SQL
            dt = Nothing
            dt = New DataTable
            da.Fill(dt)
            ' Makes string comparisons in the table's Select and filter expressions ignore case.
            dt.CaseSensitive = False
            Return dt
        Catch ex As Exception
            Err.Clear()
            Return Nothing
        End Try

    End Function
    ''' <summary>
    ''' The OleDb twin of the SqlClient overload above, with the same Nothing-on-failure rule.
    ''' </summary>
    Public Function GetDatabaseTable(ByVal SQL As String, ByVal dc As System.Data.OleDb.OleDbConnection) As System.Data.DataTable
        ' Return table based on the SQL command given, returning nothing if it fails
        Dim da As System.Data.OleDb.OleDbDataAdapter
        Dim dt As DataTable = Nothing
        Try
            da = New System.Data.OleDb.OleDbDataAdapter(SQL, dc)
            da.SelectCommand.CommandText = SQL
            dt = Nothing
            dt = New DataTable
            da.Fill(dt)
            dt.CaseSensitive = False
            Return dt
        Catch ex As Exception
            Err.Clear()
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Fills a new DataSet with one table named TableName. Any failure returns Nothing.
    ''' </summary>
    Public Function GetDataset(ByVal SQL As String, ByVal TableName As String, ByVal dc As SqlClient.SqlConnection) As DataSet
        ' Return table based on the SQL command given, returning nothing if it fails
        Dim da As SqlClient.SqlDataAdapter
        Dim ds As DataSet = Nothing
        Try
            da = New SqlClient.SqlDataAdapter(SQL, dc)
            ds = Nothing
            ds = New DataSet
            da.Fill(ds, TableName)
            ds.CaseSensitive = False
            Return ds
        Catch ex As Exception
            Err.Clear()
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' The OleDb twin of the overload above.
    ''' </summary>
    Public Function GetDataset(ByVal SQL As String, ByVal TableName As String, ByVal dc As System.Data.OleDb.OleDbConnection) As DataSet
        ' Return table based on the SQL command given, returning nothing if it fails
        Dim da As System.Data.OleDb.OleDbDataAdapter
        Dim ds As DataSet = Nothing
        Try
            da = New System.Data.OleDb.OleDbDataAdapter(SQL, dc)
            ds = Nothing
            ds = New DataSet
            da.Fill(ds, TableName)
            ds.CaseSensitive = False
            Return ds
        Catch ex As Exception
            Err.Clear()
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Runs SQL as a non-query statement through the adapter's UpdateCommand. It returns "Done" on
    ''' success and an empty string on any failure, and gives no count of rows affected.
    ''' </summary>
    Public Function UpdateDatabaseTable(ByVal SQL As String, ByVal t As String, ByVal dc As SqlClient.SqlConnection) As String
        ' Update the database using the SQL command. If successful then return a value, else return nothing
        Dim da As SqlClient.SqlDataAdapter
        Try
            da = New SqlClient.SqlDataAdapter("select * from [" & t & "]", dc)
            da.UpdateCommand = New SqlClient.SqlCommand(SQL, dc)
            RunOnItsConnection(da.UpdateCommand)
            Return "Done"
        Catch ex As Exception
            Err.Clear()
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' The OleDb overload. The command runs on dc, while the adapter's select string is built from
    ''' dcSchool's connection string.
    ''' </summary>
    Public Function UpdateDatabaseTable(ByVal SQL As String, ByVal t As String, ByVal dc As System.Data.OleDb.OleDbConnection) As String
        ' Update the database using the SQL command. If successful then return a value, else return nothing
        Dim da As System.Data.OleDb.OleDbDataAdapter
        Try
            da = New System.Data.OleDb.OleDbDataAdapter("select * from [" & t & "]", dcSchool.ConnectionString)
            da.UpdateCommand = New System.Data.OleDb.OleDbCommand(SQL, dc)
            RunOnItsConnection(da.UpdateCommand)
            Return "Done"
        Catch ex As Exception
            Err.Clear()
            Return ""
        End Try
    End Function
    ''' <summary>Runs the command, opening its connection first if it is closed (as an adapter
    ''' does) and closing it again after.</summary>
    Private Sub RunOnItsConnection(ByVal cmd As IDbCommand)
        ' The state is captured before opening, so only a connection that this method opened is
        ' closed again. A connection already open, such as dcSchool, stays open.
        Dim wasClosed As Boolean = (cmd.Connection.State = ConnectionState.Closed)
        If wasClosed Then cmd.Connection.Open()
        Try
            cmd.ExecuteNonQuery()
        Finally
            If wasClosed Then cmd.Connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Escapes text for use inside a single-quoted SQL literal. Concatenating "" turns Nothing into
    ''' an empty string. For example, O'Brien becomes O''Brien. The function is untyped, so it
    ''' returns Object.
    ''' </summary>
    Public Function DataTransform(ByVal s As String)
        s = s & ""
        Return Replace(s, "'", "''")
    End Function



    ''' <summary>
    ''' The result is built by assigning to the function name. OleDb binds ? markers by position, so
    ''' the parameters must be added in the same order as the markers.
    ''' </summary>
    Public Function CreateContactsAdapter(ByVal connection As System.Data.OleDb.OleDbConnection) As System.Data.OleDb.OleDbDataAdapter

        ' Construct the standard data adapter for the ContactsID database.
        CreateContactsAdapter = New System.Data.OleDb.OleDbDataAdapter

        ' Setup the ContactsID Select command.
        Dim ContactsCommand As New System.Data.OleDb.OleDbCommand("SELECT ContactsID FROM Contacts WHERE Studcode = ? AND Priority = ?", connection)
        ContactsCommand.Parameters.Add("STUDCODE", System.Data.OleDb.OleDbType.VarChar, 5)
        ContactsCommand.Parameters.Add("Priority", System.Data.OleDb.OleDbType.Integer)
        CreateContactsAdapter.SelectCommand = ContactsCommand

        ' Setup the ContactsID Insert command.
        ContactsCommand = New System.Data.OleDb.OleDbCommand("INSERT INTO Contacts " & "(STUDCODE, Priority) " & "VALUES (?, ?)", connection)
        ' SourceColumn lets an adapter Update copy each new row's STUDCODE and Priority values
        ' into the INSERT parameters.
        ContactsCommand.Parameters.Add("STUDCODE", System.Data.OleDb.OleDbType.Char, 5, "STUDCODE")
        ContactsCommand.Parameters.Add("Priority", System.Data.OleDb.OleDbType.VarChar, 40, "Priority")
        CreateContactsAdapter.InsertCommand = ContactsCommand

    End Function
    ''' <summary>
    ''' Builds an UPDATE statement that sets every column and matches the row on all its columns.
    ''' The key column is compared directly, and every other column also matches when null. For
    ''' columns ID and Name with PK "ID", the result is "UPDATE (T) SET [ID] = ? , [Name] = ?  WHERE
    ''' ([ID] = ? ) AND ( ? = 1 AND [Name] IS NULL  OR [Name] = ? )". That is n SET markers, plus
    ''' one for the key, plus two for each other column.
    ''' </summary>
    Public Function CreateUpdateCommand(ByVal dt1 As DataTable, ByVal PK As String, ByVal TN As String) As String
        ' Construct a command to update the specified datatable
        CreateUpdateCommand = "UPDATE (" & TN & ") SET "
        For c As Integer = 0 To dt1.Columns.Count - 1
            ' Set the command to update each column whatever its attribute and name
            CreateUpdateCommand = CreateUpdateCommand & "[" & dt1.Columns(c).ToString & "] = ? "
            If c < dt1.Columns.Count - 1 Then CreateUpdateCommand = CreateUpdateCommand & ", "
        Next
        CreateUpdateCommand = CreateUpdateCommand & " WHERE "
        For c As Integer = 0 To dt1.Columns.Count - 1
            ' Set the command to use each column whatever its attribute ( or if primary key or not )
            If UCase(PK) = UCase(dt1.Columns(c).ToString) Then
                CreateUpdateCommand = CreateUpdateCommand & "([" & dt1.Columns(c).ToString & "] = ? ) "
            Else
                ' The first marker is a flag: passing 1 lets a null original value match. The
                ' second marker carries the original value for an ordinary comparison.
                CreateUpdateCommand = CreateUpdateCommand & "( ? = 1 AND [" & dt1.Columns(c).ToString & "] IS NULL " _
                        & " OR [" & dt1.Columns(c).ToString & "] = ? )"
            End If
            If c < dt1.Columns.Count - 1 Then CreateUpdateCommand = CreateUpdateCommand & " AND "
        Next
    End Function
    ''' <summary>
    ''' Builds an INSERT statement that leaves out the key column from both lists. The key match
    ''' here is case-sensitive. For columns ID, Name and Age with PK "ID", the result is "INSERT
    ''' INTO T ([Name] , [Age] ) VALUES (? ,? )". TN is inserted without brackets.
    ''' </summary>
    Public Function CreateInsertCommand(ByVal dt1 As DataTable, ByVal PK As String, ByVal TN As String) As String
        ' Construct a command to insert into the specified datatable
        CreateInsertCommand = "INSERT INTO " & TN & " ("
        For c As Integer = 0 To dt1.Columns.Count - 1
            ' Set the command to exclude the key field
            If PK <> dt1.Columns(c).ToString Then
                ' A trailing "(" means nothing has been added yet, so the first column gets no
                ' leading comma.
                If Not CreateInsertCommand.EndsWith("(") Then CreateInsertCommand = CreateInsertCommand & ", "
                CreateInsertCommand = CreateInsertCommand & "[" & dt1.Columns(c).ToString & "] "
            End If
        Next
        CreateInsertCommand = CreateInsertCommand & ") VALUES ("
        For c As Integer = 0 To dt1.Columns.Count - 1
            If PK <> dt1.Columns(c).ToString Then
                If Not CreateInsertCommand.EndsWith("(") Then CreateInsertCommand = CreateInsertCommand & ","
                CreateInsertCommand = CreateInsertCommand & "? "
            End If
        Next
        CreateInsertCommand = CreateInsertCommand & ")"
    End Function

    ''' <summary>
    ''' Only the row's table schema is used, and none of its values. The WHERE clause follows the
    ''' same pattern as CreateUpdateCommand: one marker for the key and a null-flag plus value pair
    ''' for each other column. The key match here is case-sensitive.
    ''' </summary>
    Public Function CreateDeleteCommand(ByVal dr1 As DataRow, ByVal PK As String, ByVal TN As String) As String
        ' Construct a command to delete from the specified datatable
        CreateDeleteCommand = "DELETE FROM (" & TN & ")  WHERE "
        For c As Integer = 0 To dr1.Table.Columns.Count - 1
            ' Match the key field exactly and the other fields allowing for nulls
            If PK = dr1.Table.Columns(c).ToString Then
                CreateDeleteCommand = CreateDeleteCommand & "([" & dr1.Table.Columns(c).ToString & "] = ? ) "
            Else
                CreateDeleteCommand = CreateDeleteCommand & "( ? = 1 AND [" & dr1.Table.Columns(c).ToString & "] IS NULL " _
                & " OR [" & dr1.Table.Columns(c).ToString & "] = ? )"
            End If
            If c < dr1.Table.Columns.Count - 1 Then CreateDeleteCommand = CreateDeleteCommand & " AND "
        Next

    End Function


    ''' <summary>
    ''' Appends one Variant parameter for each non-key column, in column order, with SourceColumn
    ''' set so that an adapter fills it from the row being saved. The names are for reference only,
    ''' because OleDb binds by position. No return value is assigned, so the result is False.
    ''' </summary>
    Public Function CreateUpdateParameters(ByVal t As DataTable, ByRef D As System.Data.OleDb.OleDbCommand, ByVal PK As String) As Boolean
        ' Construct the parameters for the command - the PK column is left out

        For x = 0 To t.Columns.Count - 1 ' Set up the parameters for the fields
            If UCase(PK) <> UCase(t.Columns(x).ColumnName) Then
                D.Parameters.Add(t.Columns(x).ColumnName, OleDbType.Variant)
                D.Parameters(D.Parameters.Count - 1).SourceColumn = t.Columns(x).ColumnName
            End If
        Next

    End Function
    ''' <summary>
    ''' Clears the list and puts the ExtraItems first, followed by one item per row from FieldName.
    ''' It returns False only if the query fails, leaving the control unchanged. An empty result
    ''' leaves just the extras. Any control that is not a ListBox, CheckedListBox or ComboBox is
    ''' left alone, but the function still returns True.
    ''' </summary>
    Public Function FillListControl(ByVal Control As Control, ByVal SQL As String, ByVal dc As SqlClient.SqlConnection, ByVal FieldName As String, ByVal ParamArray ExtraItems() As String) As Boolean
        ' Fill any list object with data
        Dim tf As System.Data.DataTable = GetDatabaseTable(SQL, dc)
        If tf Is Nothing Then Return False
        If TypeOf Control Is ListBox Or TypeOf Control Is CheckedListBox Then
            ' CheckedListBox derives from ListBox, so both are handled by this one cast.
            With CType(Control, ListBox)
                .Items.Clear()
                .Items.AddRange(ExtraItems)
                For Each r As DataRow In tf.Rows
                    .Items.Add(r.Item(FieldName))
                Next
            End With
        ElseIf TypeOf Control Is ComboBox Then
            With CType(Control, ComboBox)
                .Items.Clear()
                .Items.AddRange(ExtraItems)
                For Each r As DataRow In tf.Rows
                    .Items.Add(r.Item(FieldName))
                Next
            End With
        End If
        Return True
    End Function
    ''' <summary>
    ''' The OleDb twin of the overload above, with the same return rules.
    ''' </summary>
    Public Function FillListControl(ByVal Control As Control, ByVal SQL As String, ByVal dc As System.Data.OleDb.OleDbConnection, ByVal FieldName As String, ByVal ParamArray ExtraItems() As String) As Boolean
        ' Fill any list object with data
        Dim tf As System.Data.DataTable = GetDatabaseTable(SQL, dc)
        If tf Is Nothing Then Return False
        If TypeOf Control Is ListBox Or TypeOf Control Is CheckedListBox Then
            With CType(Control, ListBox)
                .Items.Clear()
                .Items.AddRange(ExtraItems)
                For Each r As DataRow In tf.Rows
                    .Items.Add(r.Item(FieldName))
                Next
            End With
        ElseIf TypeOf Control Is ComboBox Then
            With CType(Control, ComboBox)
                .Items.Clear()
                .Items.AddRange(ExtraItems)
                For Each r As DataRow In tf.Rows
                    .Items.Add(r.Item(FieldName))
                Next
            End With
        End If
        Return True
    End Function
    ''' <summary>
    ''' Shows column FieldIndex and records column 0, converted to Integer, in l, so l(k) matches
    ''' row k. List item indexes are offset by the extra items: with one extra "All", the item at
    ''' index 3 maps to l(2). Because l is cleared first, it is empty when the query fails.
    ''' </summary>
    Public Function FillListControlwithID(ByVal Control As Control, ByVal SQL As String, ByVal dc As SqlClient.SqlConnection, ByVal FieldIndex As Integer, ByRef l As List(Of Integer), ByVal ParamArray ExtraItems() As String) As Boolean
        ' Fill any list object with data and use the list line code
        l.Clear()
        Dim tf As System.Data.DataTable = GetDatabaseTable(SQL, dc)
        If tf Is Nothing Then Return False
        Try
            If TypeOf Control Is ListBox Or TypeOf Control Is CheckedListBox Then
                With CType(Control, ListBox)
                    .Items.Clear()
                    .Items.AddRange(ExtraItems)
                    If tf.Rows.Count > 0 Then
                        For Each r As DataRow In tf.Rows
                            .Items.Add(r.Item(FieldIndex))
                            ' Column 0 must convert to Integer. Otherwise the Catch reports the
                            ' error, leaving the items and l partly filled.
                            l.Add(CType(r.Item(0), Integer))
                        Next
                    End If
                End With
            ElseIf TypeOf Control Is ComboBox Then
                With CType(Control, ComboBox)
                    .Items.Clear()
                    .Items.AddRange(ExtraItems)
                    For Each r As DataRow In tf.Rows
                        .Items.Add(r.Item(FieldIndex))
                        l.Add(CType(r.Item(0), Integer))
                    Next
                End With
            End If
            Return True
        Catch ex As Exception
            ' After the message the function ends without a Return, so it gives the Boolean
            ' default, False.
            MsgBox(ex.Message)
        End Try

    End Function

End Module
