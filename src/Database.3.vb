Imports System.Data.OleDb
Imports System.Data.SqlClient
Partial Module Database

    ''' <summary>
    ''' Picks a branch from the upper-cased short name of the type, and dc chooses the literal
    ''' style. "S" gives single-quoted literals and 1/0 booleans. Any other value gives #-delimited
    ''' dates and times and leaves booleans as their text.
    ''' </summary>
    Public Function ToSQL(ByVal s As String, ByVal t As Type, Optional ByVal dc As String = "S") As String
        '------------------------------------------------------------------------
        'Purpose : To check the passed value 's', for the type it is expected to
        '          be in the database as, and transform it to be SQL compatible
        '
        'Inputs  : s:String --> the string value which is to be checked
        '          t:Type --> the type of data, that the string is supposed to
        '                      be representing
        '          dc:String --> the date character(default - "S", single quote)
        '
        'Outputs : ToSQL:String --> The sql compliant string (i.e. strings are
        '                             passed through DataTransform and quoted,
        '                             dates are formatted as 'YYYYMMDD' (dc = "S")
        '                             or #YYYY-MM-DD#, times as HH:MM:SS)
        '
        'Sub pgtm: NIL
        '-------------------------------------------------------------------------
        Dim c As String
        ' Type.Name carries no namespace, so GetType(String) yields "STRING" and GetType(Int32)
        ' yields "INT32" here.
        c = UCase(t.Name)
        Select Case c
            Case "STRING", "CHAR", "ADVARWCHAR", "ADLONGVARWCHAR", "SYSTEM.STRING", "SYSTEM.CHAR"
                ' The quotes are added around whatever DataTransform returns, so that call decides
                ' the final text between them.
                s = DataTransform(s)
                Return "'" & s & "'"
            Case "DATE", "DATETIME", "ADDATE", "DATETIME", "TIMESPAN"
                ' An empty value becomes the bare word NULL, with no quotes. Only text that IsDate
                ' accepts reaches the formatting branches.
                If s = "" Then
                    Return "NULL"
                ElseIf IsDate(s) Then
                    ' A TimeSpan keeps only the time of day through TimeValue. For example,
                    ' "14:05" becomes '14:05:00' when dc is "S" and #14:05:00# otherwise.
                    If UCase(t.Name) = "TIMESPAN" Then
                        If dc = "S" Then
                            Return "'" & Format(TimeValue(s), "HH:mm:ss") & "'"
                        Else
                            Return "#" & Format(TimeValue(s), "HH:mm:ss") & "#"
                        End If
                    Else
                        ' The quoted form packs the date as yyyyMMdd with no separators. The #
                        ' form uses yyyy-MM-dd, and any time part of the input is dropped by
                        ' DateValue.
                        If dc = "S" Then
                            Return "'" & Format(DateValue(s), "yyyyMMdd") & "'"
                        Else
                            Return "#" & Format(DateValue(s), "yyyy-MM-dd") & "#"
                        End If
                    End If
                Else
                    ' Unparseable date text shows a message box and returns an empty string, so
                    ' the caller gets no literal at all for this value.
                    MsgBox("Invalid Date or Time entered")
                    Return ""
                End If
            ' Numeric type names pass the text through unchanged, with no quoting or check that it
            ' is numeric.
            Case "NUMBER", "BYTE", "INT32", "SYSTEM.BYTE"
                Return s
            Case "SYSTEM.BOOLEAN", "BOOLEAN"
                ' CBool accepts "True"/"False" and numeric text ("1" becomes True, "0" becomes
                ' False). Other text throws an InvalidCastException out of this function.
                If dc = "S" Then
                    If CBool(s) = True Then
                        Return 1
                    Else
                        Return 0
                    End If
                Else
                    Return s
                End If
            ' Any type name not listed is returned exactly as given.
            Case Else
                Return s
        End Select
    End Function
    ''' <summary>
    ''' Works like ToSQL but takes the type name as text and always uses # delimiters. Empty or
    ''' unparseable dates give NULL without any message, and booleans come back as the words
    ''' true/false.
    ''' </summary>
    Public Function ToSqLTextOLE(ByVal s As String, ByVal t As String) As Object
        '------------------------------------------------------------------------
        'Purpose : To check the passed value 's', for the type it is expected to
        '          be in the database as, and transform it to be SQL compatible
        '
        'Inputs  : s:String --> the string value which is to be checked
        '          t:String --> the type of data, that the string is supposed to
        '                      be representing

        '
        'Outputs : ToSqL:Object --> The sql compliant value (i.e. strings are
        '                             passed through DataTransform and quoted,
        '                             dates and times are formatted as
        '                             #YYYY-MM-DD# and #HH:MM:SS#)
        '-------------------------------------------------------------------------
        Select Case UCase(t)
            Case "STRING", "CHAR", "ADVARWCHAR", "ADLONGVARWCHAR", "SYSTEM.STRING", "SYSTEM.CHAR", "GUID", "SYSTEM.GUID"
                ' Appending "" turns a Nothing value into an empty string before DataTransform
                ' sees it.
                s = DataTransform(s & "")
                Return "'" & s & "'"

            ' Both bare and "SYSTEM."-prefixed names are listed because t is a caller-supplied
            ' string, not a Type.
            Case "DATE", "DATETIME", "ADDATE", "SYSTEM.DATETIME", "SYSTEM.TIMESPAN", "TIMESPAN", "TIME"
                If Trim(s & "" = "") Or IsDBNull(s) Then
                    Return "NULL"
                ElseIf IsDate(s) Then
                    ' Time-only names return here. All other date names fall through to the date
                    ' formatting below.
                    Select Case UCase(t)
                        Case "TIMESPAN", "SYSTEM.TIMESPAN", "TIME"
                            Return "#" & Format(TimeValue(s), "HH:mm:ss") & "#"
                    End Select
                    ' Only "DATE" and "DATETIME" are tested by name. For DATETIME, a value with
                    ' 14:05 gives #yyyy-MM-dd 14:05:00#, while ADDATE and SYSTEM.DATETIME get the
                    ' date-only form.
                    If UCase(t) = "DATE" Then
                        Return "#" & Format(DateValue(s), "yyyy-MM-dd") & "#"
                    ElseIf UCase(t) = "DATETIME" Then
                        Return "#" & Format(DateValue(s), "yyyy-MM-dd") & " " & Format(TimeValue(s), "HH:mm:ss") & "#"
                    Else
                        Return "#" & Format(DateValue(s), "yyyy-MM-dd") & "#"
                    End If
                Else
                    ' Text that is not a date is written as NULL here, unlike ToSqLText, which
                    ' shows a message box.
                    Return "NULL"
                End If
            Case "NUMBER", "BYTE", "INT32", "SYSTEM.BYTE"
                If IsDBNull(s) Then
                    Return 0
                Else
                    Return s
                End If
            Case "SYSTEM.BOOLEAN", "BOOLEAN"
                ' An empty string counts as false. The returned words are unquoted text meant to
                ' be spliced into the statement.
                If s = "" Then
                    Return "False"
                ElseIf CBool(s) = True Then
                    Return "true"
                Else
                    Return "false"
                End If
            Case Else
                ' Unlisted type names return the value with Nothing turned into "".
                Return (s & "")
        End Select
    End Function
    ''' <summary>
    ''' Matches the same type names as ToSqLTextOLE but writes booleans as 1/0 and treats bad date
    ''' text as ToSQL does. String values are passed to DataTransform without the Nothing-to-""
    ''' step.
    ''' </summary>
    Public Function ToSqLText(ByVal s As String, ByVal t As String) As Object
        '------------------------------------------------------------------------
        'Purpose : To check the passed value 's', for the type it is expected to
        '          be in the database as, and transform it to be SQL compatible
        '
        'Inputs  : s:String --> the string value which is to be checked
        '          t:String --> the type of data, that the string is supposed to
        '                      be representing

        '
        'Outputs : ToSqL:Object --> The sql compliant value (i.e. strings are
        '                             passed through DataTransform and quoted,
        '                             dates and times are formatted as
        '                             #YYYY-MM-DD# and #HH:MM:SS#)
        '-------------------------------------------------------------------------
        Select Case UCase(t)
            Case "STRING", "CHAR", "ADVARWCHAR", "ADLONGVARWCHAR", "SYSTEM.STRING", "SYSTEM.CHAR", "GUID", "SYSTEM.GUID"
                s = DataTransform(s)
                Return "'" & s & "'"

            Case "DATE", "DATETIME", "ADDATE", "SYSTEM.DATETIME", "SYSTEM.TIMESPAN", "TIMESPAN", "TIME"
                ' In VB, comparing Nothing with "" is True, so a Nothing value also becomes NULL
                ' here.
                If s = "" Then
                    Return "NULL"
                ElseIf IsDate(s) Then
                    Select Case UCase(t)
                        Case "TIMESPAN", "SYSTEM.TIMESPAN", "TIME"
                            Return "#" & Format(TimeValue(s), "HH:mm:ss") & "#"
                    End Select
                    If UCase(t) = "DATE" Then
                        Return "#" & Format(DateValue(s), "yyyy-MM-dd") & "#"
                    ElseIf UCase(t) = "DATETIME" Then
                        Return "#" & Format(DateValue(s), "yyyy-MM-dd") & " " & Format(TimeValue(s), "HH:mm:ss") & "#"
                    Else
                        Return "#" & Format(DateValue(s), "yyyy-MM-dd") & "#"
                    End If
                Else
                    MsgBox("Invalid Date or Time entered")
                    Return ""
                End If
            Case "NUMBER", "BYTE", "INT32", "SYSTEM.BYTE"
                Return s
            Case "SYSTEM.BOOLEAN", "BOOLEAN"
                If s = "" Then
                    ' Empty text is taken as 0 before CBool is reached, since CBool("") would
                    ' throw.
                    Return 0
                ElseIf CBool(s) = True Then
                    Return 1
                Else
                    Return 0
                End If

            Case Else
                Return s
        End Select
    End Function
    ''' <summary>
    ''' Runs a non-query statement on the given SqlConnection, which must already be open. The
    ''' rows-affected count is discarded, and success or the exception message is reported through
    ''' the returned ErrorReturnMessage. m only decides whether the error is also shown in a message
    ''' box.
    ''' </summary>
    Public Function ExecuteQuery(ByVal SQL As String, ByVal c As SqlConnection, Optional ByVal m As Boolean = False) As ErrorReturnMessage
        Dim dc As SqlClient.SqlCommand
        dc = New SqlClient.SqlCommand
        With dc
            .CommandType = CommandType.Text
            .Connection = c
            .CommandText = SQL
            Try
                .ExecuteNonQuery()
                ' The result is built through the function's implicit return variable, so no
                ' explicit Return is needed.
                ExecuteQuery.Success = True
                ExecuteQuery.Message = ""
            Catch ex As Exception
                If m Then MsgBox("Database Error: " & ex.Message)
                ExecuteQuery.Success = False
                ExecuteQuery.Message = ex.Message

            End Try
        End With
    End Function
    ''' <summary>
    ''' Same as the SqlConnection overload but for OleDb. A failure never propagates, and the caller
    ''' must check Success.
    ''' </summary>
    Public Function ExecuteQuery(ByVal SQL As String, ByVal c As OleDbConnection, Optional ByVal m As Boolean = False) As ErrorReturnMessage
        Dim dc As OleDbCommand
        dc = New OleDbCommand
        With dc
            .CommandType = CommandType.Text
            .Connection = c
            .CommandText = SQL
            Try
                .ExecuteNonQuery()
                ExecuteQuery.Success = True
                ExecuteQuery.Message = ""
            Catch ex As Exception
                If m Then MsgBox("Database Error: " & ex.Message)
                ExecuteQuery.Success = False
                ExecuteQuery.Message = ex.Message
            End Try
        End With
    End Function

    ''' <summary>ExecuteQuery for a statement whose ? placeholders take the values, in order.</summary>
    Public Function ExecuteQueryWith(ByVal SQL As String, ByVal c As OleDbConnection, ByVal m As Boolean, ByVal ParamArray values() As Object) As ErrorReturnMessage
        ' OLE DB binds parameters by position, so the generated names @p0, @p1… only label them.
        ' Each value fills the next ? in order, as in "UPDATE t SET a=? WHERE b=?" with 5, "x"
        ' giving @p0=5 and @p1="x".
        Dim dc As New OleDbCommand(SQL, c)
        For Each v As Object In values
            ' A Nothing value is sent as DBNull.Value so the placeholder becomes SQL NULL.
            dc.Parameters.AddWithValue("@p" & dc.Parameters.Count, If(v, DBNull.Value))
        Next
        Try
            dc.ExecuteNonQuery()
            ExecuteQueryWith.Success = True
            ExecuteQueryWith.Message = ""
        Catch ex As Exception
            If m Then MsgBox("Database Error: " & ex.Message)
            ExecuteQueryWith.Success = False
            ExecuteQueryWith.Message = ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Child forms are named ChildN, and their icons in frmMenu.gbOpen are PictureN, stacked 35
    ''' pixels apart. Closing one disposes its icon, then shifts every later icon up a slot and
    ''' renumbers it so names keep matching slots. For example, with Picture0–2, closing Child1
    ''' disposes Picture1, and Picture2 moves up and becomes a highlighted Picture1. Senders not
    ''' named Child… are ignored, and True is always returned.
    ''' </summary>
    Public Function RemoveChildWindow(ByVal Sender As Object) As Boolean
        'The icons of the later child windows move up on the taskbar by one slot
        Dim oControls As Control
        'Only remove child windows...
        If Mid(Sender.name, 1, 5) = "Child" Then
            Dim I As Integer
            ' Val of a non-numeric suffix gives 0.
            I = Val(Mid(Sender.name, 6))
            If Not frmMenu.gbOpen.Controls.Item("Picture" & I.ToString) Is Nothing Then
                frmMenu.gbOpen.Controls.Item("Picture" & I.ToString).Visible = False
                frmMenu.gbOpen.Controls.Item("Picture" & I.ToString).Dispose()
            End If

            If I >= 0 Then
                'Move down captions from the closed window to the last one
                For Count = I To frmMenu.MdiChildren.Length - 1
                    frmMenu.MdiChildren(Count).Name = "Child" & (Count - 1)

                    'Rename Captions to match
                    Try
                        If Not frmMenu.gbOpen.Controls.Item("Picture" & Count) Is Nothing Then
                            oControls = frmMenu.gbOpen.Controls.Item("Picture" & Count)
                            ' 35 is the same slot spacing that AddChildWindow uses for Top.
                            frmMenu.gbOpen.Controls.Item("Picture" & Count).Top -= 35
                            frmMenu.gbOpen.Controls.Item("Picture" & Count).Name = "Picture" & (Count - 1)
                            ' The icon that lands in the closed window's slot is the one
                            ' highlighted.
                            If Count = I + 1 Then
                                oControls.BackColor = Color.FromArgb(89, 140, 170)
                            Else
                                oControls.BackColor = Color.Transparent
                            End If
                        End If
                    Catch ex As Exception
                        ' A failure on one icon is shown and the loop continues with the next.
                        MsgBox(ex.Message)
                    End Try
                Next
            End If
        End If
        Return True
    End Function
    ''' <summary>
    ''' Names the form and its icon with the current MdiChildren count minus one as the slot number.
    ''' It hooks FormClosing so RemoveChildWindow runs only when the close is not cancelled. It
    ''' returns False for a disposed form and True otherwise.
    ''' </summary>
    Public Function AddChildWindow(ByVal f As Object, ByVal I As Integer)
        If CType(f, Form).IsDisposed Then Return False
        f.Name = "Child" & (frmMenu.MdiChildren.Length - 1).ToString
        AddHandler CType(f, Form).FormClosing, Sub(s, e) If Not e.Cancel Then RemoveChildWindow(s)

        Dim oPic As PictureBox
        oPic = New PictureBox

        frmMenu.gbOpen.Controls.Add(oPic)
        ' Slot 0 sits at Top 13 and slot 2 at 83. A 30-pixel-high icon leaves a 5-pixel gap.
        oPic.Top = 13 + ((frmMenu.MdiChildren.Length - 1) * 35)
        oPic.Left = 10
        oPic.Width = 30
        oPic.Height = 30
        oPic.BackgroundImageLayout = ImageLayout.Zoom
        oPic.Visible = True
        oPic.Name = "Picture" & (frmMenu.MdiChildren.Length - 1).ToString
        If frmMenu.imlButtons.Images.Count > I Then
            oPic.BackgroundImage = frmMenu.imlButtons.Images(I)
        ElseIf frmMenu.imlButtons.Images.Count > 0 Then
            oPic.BackgroundImage = frmMenu.imlButtons.Images(0)
        End If

        AddHandler oPic.Click, AddressOf ShowChildWindow
        ' The loop casts every control in gbOpen to PictureBox, so the group box must hold only
        ' these icons. The new icon is highlighted and all others cleared.
        For Each oP As PictureBox In frmMenu.gbOpen.Controls
            If oP Is oPic Then
                oP.BackColor = Color.FromArgb(89, 140, 170)
            Else
                oP.BackColor = Color.Transparent
            End If
        Next
        Return True
    End Function
    ''' <summary>
    ''' Same slotting as the index overload, but the caller supplies the image. The icon's Tag holds
    ''' the form's caption, and hover handlers are attached as well.
    ''' </summary>
    Public Function AddChildWindow(ByVal f As Object, ByVal I As Image)
        If CType(f, Form).IsDisposed Then Return False
        f.Name = "Child" & (frmMenu.MdiChildren.Length - 1).ToString
        AddHandler CType(f, Form).FormClosing, Sub(s, e) If Not e.Cancel Then RemoveChildWindow(s)

        Dim oPic As PictureBox
        oPic = New PictureBox
        frmMenu.gbOpen.Controls.Add(oPic)
        oPic.Top = 13 + ((frmMenu.MdiChildren.Length - 1) * 35)
        oPic.Left = 10
        oPic.Width = 30
        oPic.Height = 30
        oPic.Tag = CType(f, Form).Text
        oPic.BackgroundImageLayout = ImageLayout.Zoom
        oPic.Visible = True
        oPic.Name = "Picture" & (frmMenu.MdiChildren.Length - 1).ToString
        oPic.BackgroundImage = I
        AddHandler oPic.Click, AddressOf ShowChildWindow
        AddHandler oPic.MouseEnter, AddressOf HighlightChildWindow
        AddHandler oPic.MouseLeave, AddressOf ClearChildWindow

        For Each oP As PictureBox In frmMenu.gbOpen.Controls
            If oP Is oPic Then
                oP.BackColor = Color.FromArgb(89, 140, 170)
            Else
                oP.BackColor = Color.Transparent
            End If
        Next

        Return True
    End Function
    ''' <summary>
    ''' Mid(name, 8) skips the seven letters of "Picture", so "Picture2" opens MdiChildren(2). This
    ''' relies on the renumbering above keeping icon numbers equal to child indexes.
    ''' </summary>
    Public Sub ShowChildWindow(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            frmMenu.MdiChildren(Val(Mid(sender.name, 8))).BringToFront()
            For Each oP As PictureBox In frmMenu.gbOpen.Controls
                If oP Is sender Then
                    oP.BackColor = Color.FromArgb(89, 140, 170)
                Else
                    oP.BackColor = Color.Transparent
                End If
            Next
        Catch ex As Exception
            ' The icon name is included so a bad slot number can be traced.
            MsgBox(sender.name & ":" & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Renumbers one student's optionorder values to 1..n in their existing order, closing gaps, so
    ''' 2, 5, 9 become 1, 2, 3. Each row is updated separately by studcode and Subject, and a failed
    ''' update is shown and the loop continues.
    ''' </summary>
    Public Sub ReconcileOptionChoices(ByVal s As String)
        Dim T As DataTable = GetDatabaseTable("Select * from Timetablestudentoptions where studcode = " & ToSqLTextOLE(s, "String") & "  ORDER BY optionorder", Database.dcSchool)

        For J = 1 To T.Rows.Count
            ' T.Rows is zero-based, hence J - 1. ToSqLTextOLE returns the number J unchanged.
            ExecuteQuery("UPDATE Timetablestudentoptions set optionorder = " & ToSqLTextOLE(J, "Number") & " where studcode= " & ToSqLTextOLE(s, "String") & " AND Subject = " & ToSqLTextOLE(T.Rows(J - 1)("Subject"), "String"), Database.dcSchool, True)
        Next
    End Sub

    ''' <summary>
    ''' The control must be a ListBox or the cast throws. The list is cleared even when the table is
    ''' empty, and False then tells the caller nothing was loaded.
    ''' </summary>
    Public Function LoadDataIntoList(ByVal l As Control, ByVal t As DataTable, ByVal c As String) As Boolean
        CType(l, ListBox).Items.Clear()
        If t.Rows.Count > 0 Then
            For Each R As DataRow In t.Rows
                CType(l, ListBox).Items.Add(R(c))
            Next
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Builds SQL text, not a value. SQLVal("code", 3) gives " val(left(code,3)) ", and n of 0 or
    ''' less gives " val(code) ". The padding spaces let it be concatenated directly into a
    ''' statement.
    ''' </summary>
    Public Function SQLVal(ByVal s As String, Optional ByVal n As Integer = 0) As String
        If n > 0 Then
            Return " val(left(" & s & "," & n & ")) "
        Else
            Return " val(" & s & ") "
        End If
    End Function

End Module
