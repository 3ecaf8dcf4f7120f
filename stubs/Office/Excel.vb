' Stand-in for Microsoft Excel automation (Microsoft.Office.Interop.Excel and CreateObject("Excel.Application")),
' which is not available here. It keeps in memory what the code writes (cell values and formats) and, when the
' code makes Excel visible, saves, prints or quits, writes each sheet as a CSV file into the folder named by the
' environment variable EVBETO_OFFICE_OUT (else the temp folder) and prints each written file's path.
' Workbooks.Open reads a CSV or tab-separated text file into the first sheet. Only the members the code calls.
Imports System.IO
Imports System.Text
Imports System.Globalization
Imports System.Runtime.InteropServices

Namespace Global.Microsoft.Office.Interop.Excel

    Public Enum XlBordersIndex
        xlEdgeLeft = 7
        xlEdgeTop = 8
        xlEdgeBottom = 9
        xlEdgeRight = 10
        xlInsideVertical = 11
        xlInsideHorizontal = 12
    End Enum

    Public Enum XlLineStyle
        xlContinuous = 1
        xlDouble = -4119
    End Enum

    Public Enum XlBorderWeight
        xlHairline = 1
        xlMedium = -4138
    End Enum

    Public Enum XlHAlign
        xlHAlignCenter = -4108
    End Enum

    Public Enum XlCellType
        xlCellTypeLastCell = 11
    End Enum

    Public Enum Constants
        xlBoth = 1
        xlBottom = -4107
        xlContext = -5002
    End Enum

    ''' <summary>
    ''' Writes the plain files for Excel and Word, each path once per content, and prints each path.
    ''' </summary>
    Friend NotInheritable Class OfficeOutput
        Private Shared ReadOnly written As New Dictionary(Of String, String)
        ''' <summary>Numbers for the names of new workbooks (Book1, ...) and documents (Document1, ...).</summary>
        Friend Shared Books, Documents As Integer

        ''' <summary>The last part of a Windows or Unix path.</summary>
        Friend Shared Function FileNameOf(path As String) As String
            Return path.Substring(Math.Max(path.LastIndexOf("\"c), path.LastIndexOf("/"c)) + 1)
        End Function

        Friend Shared Sub Write(name As String, content As String)
            Dim folder As String = Environment.GetEnvironmentVariable("EVBETO_OFFICE_OUT")
            If String.IsNullOrEmpty(folder) Then folder = Path.GetTempPath()
            For Each ch As Char In Path.GetInvalidFileNameChars()
                name = name.Replace(ch, "_"c)
            Next
            Dim file As String = Path.Combine(folder, name.Replace("\"c, "_"c))
            SyncLock written
                Dim old As String = Nothing
                If written.TryGetValue(file, old) AndAlso old = content Then Return
                Directory.CreateDirectory(folder)
                IO.File.WriteAllText(file, content, New UTF8Encoding(False))
                written(file) = content
            End SyncLock
            Console.WriteLine(file)
        End Sub
    End Class

    <ProgId("Excel.Application")>
    Public Class Application
        Private _visible As Boolean
        Public ReadOnly Property Workbooks As New Workbooks(Me)
        Public Property Selection As Object

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                ' Setting Visible to True writes every sheet of every open workbook as a CSV file
                ' in this stub, whereas Excel only shows its window.
                If value Then Workbooks.Export()
            End Set
        End Property

        Public Sub Quit()
            ' Quit here writes the CSV files of all open workbooks and keeps them in the list,
            ' whereas Excel ends the application without saving anything by itself.
            Workbooks.Export()
        End Sub
    End Class

    Public Class Workbooks
        Implements IEnumerable
        Private ReadOnly app As Application
        Friend ReadOnly List As New List(Of Workbook)

        Friend Sub New(app As Application)
            Me.app = app
        End Sub

        Public Function Add(Optional Template As Object = Nothing) As Workbook
            ' Template is ignored and every new workbook gets four sheets here, whereas Excel
            ' opens a given template and otherwise uses its own setting for the number of sheets.
            Dim b As New Workbook(app, "Book" & Threading.Interlocked.Increment(OfficeOutput.Books))
            ' New workbooks get four sheets, as frmPrintouts colours Worksheets(1) to (4) of a new one.
            For i As Integer = 1 To 4
                b.Worksheets.List.Add(New Worksheet(b, "Sheet" & i))
            Next
            List.Add(b)
            Return b
        End Function

        ''' <summary>Reads a CSV or tab-separated text file (tab-separated if it has a tab) into the first sheet.</summary>
        Public Function Open(Filename As String, Optional UpdateLinks As Object = Nothing, Optional [ReadOnly] As Object = Nothing) As Workbook
            ' UpdateLinks and ReadOnly are ignored here.
            Dim bytes As Byte() = IO.File.ReadAllBytes(Filename)
            If bytes.Length >= 2 AndAlso ((bytes(0) = &H50 AndAlso bytes(1) = &H4B) OrElse (bytes(0) = &HD0 AndAlso bytes(1) = &HCF)) Then
                Throw New COMException("The Excel stand-in reads only CSV or tab-separated text: " & Filename)
            End If
            Dim text As String
            Using r As New StreamReader(New MemoryStream(bytes), Encoding.UTF8, True)
                text = r.ReadToEnd()
            End Using
            Dim name As String = OfficeOutput.FileNameOf(Filename)
            Dim b As New Workbook(app, name)
            Dim s As New Worksheet(b, Path.GetFileNameWithoutExtension(name))
            b.Worksheets.List.Add(s)
            Dim sep As Char = If(text.Contains(ControlChars.Tab), ControlChars.Tab, ","c)
            Dim row As Integer = 1, col As Integer = 1, i As Integer = 0
            Dim field As New StringBuilder
            Dim quoted As Boolean = False
            While i <= text.Length
                Dim c As Char = If(i < text.Length, text(i), ControlChars.Lf)
                If quoted Then
                    If c = """"c AndAlso i + 1 < text.Length AndAlso text(i + 1) = """"c Then
                        field.Append(c) : i += 1
                    ElseIf c = """"c Then
                        quoted = False
                    ElseIf i < text.Length Then
                        field.Append(c)
                    End If
                ElseIf c = """"c AndAlso field.Length = 0 Then
                    quoted = True
                ElseIf c = sep OrElse c = ControlChars.Lf Then
                    ' Every field is stored as text in this stub, whereas Excel turns numeric and
                    ' date fields of a CSV file into numbers and dates.
                    s.SetCell(row, col, field.ToString())
                    field.Clear()
                    If c = sep Then
                        col += 1
                    Else
                        row += 1 : col = 1
                    End If
                ElseIf c <> ControlChars.Cr Then
                    field.Append(c)
                End If
                i += 1
            End While
            List.Add(b)
            Return b
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Object) As Workbook
            Get
                ' A name that matches no workbook gives Nothing here, and a number out of range
                ' throws ArgumentOutOfRangeException, whereas Excel throws a COMException for
                ' both.
                If TypeOf Index Is String Then Return List.Find(Function(b) String.Equals(b.Name, CStr(Index), StringComparison.OrdinalIgnoreCase))
                Return List(CInt(Index) - 1)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return List.ToArray().GetEnumerator()
        End Function

        Friend Sub Export()
            For Each b As Workbook In List.ToArray()
                b.Export()
            Next
        End Sub
    End Class

    Public Class Workbook
        Friend ReadOnly App As Application
        Public Property Name As String
        Public ReadOnly Property Worksheets As Sheets

        Friend Sub New(app As Application, name As String)
            Me.App = app
            Me.Name = name
            Worksheets = New Sheets(Me)
        End Sub

        Public ReadOnly Property Sheets As Sheets
            Get
                Return Worksheets
            End Get
        End Property

        Public Sub SaveAs(Filename As Object)
            ' SaveAs keeps only the file name and writes one CSV per sheet to the output folder,
            ' whatever path or format is asked for, whereas Excel saves the workbook file at that
            ' path.
            Name = OfficeOutput.FileNameOf(CStr(Filename))
            Export()
        End Sub

        Public Sub Save()
            Export()
        End Sub

        Public Sub PrintOut()
            ' PrintOut writes the CSV files and prints nothing.
            Export()
        End Sub

        Public Sub Close(Optional SaveChanges As Object = Nothing)
            ' Closing without SaveChanges drops the workbook at once here, whereas Excel can
            ' prompt to save unsaved changes.
            If SaveChanges IsNot Nothing AndAlso CBool(SaveChanges) Then Export()
            App.Workbooks.List.Remove(Me)
        End Sub

        ''' <summary>One CSV file per sheet, named after the workbook and the sheet.</summary>
        Friend Sub Export()
            For Each s As Worksheet In Worksheets.List.ToArray()
                OfficeOutput.Write(Path.GetFileNameWithoutExtension(Name) & "_" & s.Name & ".csv", s.ToCsv())
            Next
        End Sub
    End Class

    Public Class Sheets
        Implements IEnumerable
        Private ReadOnly book As Workbook
        Friend ReadOnly List As New List(Of Worksheet)

        Friend Sub New(book As Workbook)
            Me.book = book
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        ''' <summary>By 1-based number or by name; an unknown one throws, as in Excel.</summary>
        Default Public ReadOnly Property Item(Index As Object) As Worksheet
            Get
                If TypeOf Index Is String Then
                    Dim s As Worksheet = List.Find(Function(w) String.Equals(w.Name, CStr(Index), StringComparison.OrdinalIgnoreCase))
                    If s Is Nothing Then Throw New COMException("Invalid index: " & CStr(Index))
                    Return s
                End If
                If CInt(Index) < 1 OrElse CInt(Index) > List.Count Then Throw New COMException("Invalid index: " & CStr(Index))
                Return List(CInt(Index) - 1)
            End Get
        End Property

        Public Function Add(Optional Before As Object = Nothing, Optional After As Object = Nothing, Optional Count As Object = Nothing, Optional Type As Object = Nothing) As Worksheet
            Dim n As Integer = 1
            While List.Exists(Function(w) w.Name = "Sheet" & n)
                n += 1
            End While
            Dim s As New Worksheet(book, "Sheet" & n)
            If After IsNot Nothing Then
                List.Insert(List.IndexOf(CType(After, Worksheet)) + 1, s)
            ElseIf Before IsNot Nothing Then
                List.Insert(List.IndexOf(CType(Before, Worksheet)), s)
            Else
                ' With neither Before nor After, the new sheet goes first here, whereas Excel puts
                ' it before the active sheet; Count and Type are ignored, so exactly one sheet is
                ' added.
                List.Insert(0, s)
            End If
            Return s
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return List.ToArray().GetEnumerator()
        End Function
    End Class

    Public Class Worksheet
        Friend Const MaxRows As Integer = 1048576
        Friend Const MaxColumns As Integer = 16384
        Friend ReadOnly Book As Workbook
        Private ReadOnly values As New Dictionary(Of Long, Object)
        ''' <summary>Formats as written: each entry is a rectangle, a property name and its value; the last one wins.</summary>
        Private ReadOnly formats As New List(Of KeyValuePair(Of Integer(), KeyValuePair(Of String, Object)))
        Public Property Name As String
        ''' <summary>Not an Excel member (Excel has Tab.Color); frmPrintouts sets it.</summary>
        Public Property Color As Object

        Friend Sub New(book As Workbook, name As String)
            Me.Book = book
            Me.Name = name
        End Sub

        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Me, 1, 1, MaxRows, MaxColumns, 0)
            End Get
        End Property

        Public ReadOnly Property Rows As Range
            Get
                Return New Range(Me, 1, 1, MaxRows, MaxColumns, 1)
            End Get
        End Property

        Public ReadOnly Property Columns As Range
            Get
                Return New Range(Me, 1, 1, MaxRows, MaxColumns, 2)
            End Get
        End Property

        Public ReadOnly Property Range(Cell1 As Object, Optional Cell2 As Object = Nothing) As Range
            Get
                Return Cells.Range(Cell1, Cell2)
            End Get
        End Property

        Public Sub Delete()
            ' Delete here removes even the only sheet, whereas Excel refuses to delete a
            ' workbook's last visible sheet.
            Book.Worksheets.List.Remove(Me)
        End Sub

        Public Sub PrintOut()
            ' The whole workbook's CSV files are written instead of printing this sheet.
            Book.Export()
        End Sub

        Friend Function GetCell(row As Integer, col As Integer) As Object
            Dim v As Object = Nothing
            values.TryGetValue(CLng(row - 1) * MaxColumns + col - 1, v)
            Return v
        End Function

        ''' <summary>Empty text, Nothing and DBNull leave the cell empty; a leading apostrophe only marks text.</summary>
        Friend Sub SetCell(row As Integer, col As Integer, value As Object)
            Dim key As Long = CLng(row - 1) * MaxColumns + col - 1
            If TypeOf value Is String AndAlso CStr(value).StartsWith("'") Then value = CStr(value).Substring(1)
            If value Is Nothing OrElse TypeOf value Is DBNull OrElse (TypeOf value Is String AndAlso CStr(value) = "") Then
                values.Remove(key)
            Else
                values(key) = value
            End If
        End Sub

        Friend Function GetFormat(r As Range, name As String) As Object
            For i As Integer = formats.Count - 1 To 0 Step -1
                Dim a As Integer() = formats(i).Key
                If formats(i).Value.Key = name AndAlso r.R1 >= a(0) AndAlso r.R1 <= a(2) AndAlso r.C1 >= a(1) AndAlso r.C1 <= a(3) Then Return formats(i).Value.Value
            Next
            Return Nothing
        End Function

        Friend Sub SetFormat(r As Range, name As String, value As Object)
            formats.Add(New KeyValuePair(Of Integer(), KeyValuePair(Of String, Object))({r.R1, r.C1, r.R2, r.C2}, New KeyValuePair(Of String, Object)(name, value)))
        End Sub

        ''' <summary>The last used row and column, 1 and 1 on an empty sheet.</summary>
        Friend Function LastCell() As Integer()
            Dim last As Integer() = {1, 1}
            For Each k As Long In values.Keys
                last(0) = Math.Max(last(0), CInt(k \ MaxColumns) + 1)
                last(1) = Math.Max(last(1), CInt(k Mod MaxColumns) + 1)
            Next
            Return last
        End Function

        Friend Function ToCsv() As String
            Dim sb As New StringBuilder
            If values.Count = 0 Then Return ""
            Dim last As Integer() = LastCell()
            For r As Integer = 1 To last(0)
                For c As Integer = 1 To last(1)
                    If c > 1 Then sb.Append(","c)
                    Dim v As Object = GetCell(r, c)
                    Dim s As String
                    If TypeOf v Is Date Then
                        s = CDate(v).ToString(If(CDate(v).TimeOfDay = TimeSpan.Zero, "yyyy-MM-dd", "yyyy-MM-dd HH:mm:ss"), CultureInfo.InvariantCulture)
                    Else
                        s = Convert.ToString(v, CultureInfo.InvariantCulture)
                    End If
                    If s.IndexOfAny({","c, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0 Then s = """" & s.Replace("""", """""") & """"
                    sb.Append(s)
                Next
                sb.Append(ControlChars.Lf)
            Next
            Return sb.ToString()
        End Function
    End Class

    ''' <summary>
    ''' A rectangle of a sheet. Kind 0 is a block of cells, 1 the rows and 2 the columns of the block (what Rows and
    ''' Columns return): it decides what Item(n) and Count mean.
    ''' </summary>
    Public Class Range
        Friend ReadOnly Sheet As Worksheet
        Friend ReadOnly R1, C1, R2, C2, Kind As Integer

        Friend Sub New(sheet As Worksheet, r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer, kind As Integer)
            Me.Sheet = sheet
            Me.R1 = Math.Min(r1, r2) : Me.R2 = Math.Max(r1, r2)
            Me.C1 = Math.Min(c1, c2) : Me.C2 = Math.Max(c1, c2)
            Me.Kind = kind
        End Sub

        ''' <summary>
        ''' Cells(row, column) relative to this range; with one argument the n-th row (Rows), n-th column (Columns)
        ''' or n-th cell, or an address such as "1:2" or "A:A". Setting it sets the value.
        ''' </summary>
        Default Public Property Item(RowIndex As Object, Optional ColumnIndex As Object = Nothing) As Object
            Get
                If ColumnIndex IsNot Nothing Then
                    Return New Range(Sheet, R1 + CInt(RowIndex) - 1, C1 + CInt(ColumnIndex) - 1, R1 + CInt(RowIndex) - 1, C1 + CInt(ColumnIndex) - 1, 0)
                End If
                If TypeOf RowIndex Is String Then
                    Dim a As Range = Range(RowIndex)
                    Return New Range(Sheet, a.R1, a.C1, a.R2, a.C2, Kind)
                End If
                Dim n As Integer = CInt(RowIndex) - 1
                Select Case Kind
                    Case 1
                        Return New Range(Sheet, R1 + n, C1, R1 + n, C2, 1)
                    Case 2
                        Return New Range(Sheet, R1, C1 + n, R2, C1 + n, 2)
                    Case Else
                        Dim w As Integer = C2 - C1 + 1
                        Return New Range(Sheet, R1 + n \ w, C1 + n Mod w, R1 + n \ w, C1 + n Mod w, 0)
                End Select
            End Get
            Set(value As Object)
                CType(Item(RowIndex, ColumnIndex), Range).Value = value
            End Set
        End Property

        ''' <summary>An address ("A1", "A1:B2", "2:2", "A:A") or a cell, up to a second cell; relative to this range.</summary>
        Public ReadOnly Property Range(Cell1 As Object, Optional Cell2 As Object = Nothing) As Range
            Get
                Dim a As Integer() = Corners(Cell1)
                If Cell2 IsNot Nothing Then
                    Dim b As Integer() = Corners(Cell2)
                    a = {Math.Min(a(0), b(0)), Math.Min(a(1), b(1)), Math.Max(a(2), b(2)), Math.Max(a(3), b(3))}
                End If
                Return New Range(Sheet, a(0), a(1), a(2), a(3), 0)
            End Get
        End Property

        Private Function Corners(cell As Object) As Integer()
            If TypeOf cell Is Range Then
                Dim r As Range = CType(cell, Range)
                Return {r.R1, r.C1, r.R2, r.C2}
            End If
            Dim parts As String() = CStr(cell).Replace("$", "").ToUpperInvariant().Split(":"c)
            Dim a As Integer() = Corner(parts(0))
            Dim b As Integer() = Corner(parts(parts.Length - 1))
            ' A part without a row means the whole column, one without a column the whole row.
            Return {If(a(0) = 0, 1, R1 + a(0) - 1), If(a(1) = 0, 1, C1 + a(1) - 1),
                    If(b(0) = 0, Worksheet.MaxRows, R1 + b(0) - 1), If(b(1) = 0, Worksheet.MaxColumns, C1 + b(1) - 1)}
        End Function

        Private Shared Function Corner(part As String) As Integer()
            Dim col As Integer = 0, row As Integer = 0
            For Each ch As Char In part
                If Char.IsLetter(ch) Then
                    col = col * 26 + AscW(ch) - AscW("A"c) + 1
                ElseIf Char.IsDigit(ch) Then
                    row = row * 10 + AscW(ch) - AscW("0"c)
                End If
            Next
            Return {row, col}
        End Function

        ''' <summary>The top-left cell's value; setting it sets every cell of the range.</summary>
        Public Property Value As Object
            Get
                ' Only the top-left cell's value is returned here, whereas Excel returns a
                ' two-dimensional array for a range of more than one cell.
                Return Sheet.GetCell(R1, C1)
            End Get
            Set(value As Object)
                For r As Integer = R1 To R2
                    For c As Integer = C1 To C2
                        ' An array assigned here is stored whole in every cell, whereas Excel
                        ' spreads a two-dimensional array over the cells of the range.
                        Sheet.SetCell(r, c, value)
                    Next
                Next
            End Set
        End Property

        Public ReadOnly Property Row As Integer
            Get
                Return R1
            End Get
        End Property

        Public ReadOnly Property Column As Integer
            Get
                Return C1
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Select Case Kind
                    Case 1
                        Return R2 - R1 + 1
                    Case 2
                        Return C2 - C1 + 1
                    Case Else
                        Return CInt(Math.Min(Integer.MaxValue, CLng(R2 - R1 + 1) * (C2 - C1 + 1)))
                End Select
            End Get
        End Property

        Public ReadOnly Property Rows As Range
            Get
                Return New Range(Sheet, R1, C1, R2, C2, 1)
            End Get
        End Property

        Public ReadOnly Property Columns As Range
            Get
                Return New Range(Sheet, R1, C1, R2, C2, 2)
            End Get
        End Property

        Public ReadOnly Property EntireColumn As Range
            Get
                Return New Range(Sheet, 1, C1, Worksheet.MaxRows, C2, 2)
            End Get
        End Property

        Public Function SpecialCells(Type As XlCellType, Optional Value As Object = Nothing) As Range
            Dim last As Integer() = Sheet.LastCell()
            ' Type is ignored, and the last cell counts only cells holding values, whereas Excel's
            ' last cell also counts cells that carry only formatting.
            Return New Range(Sheet, last(0), last(1), last(0), last(1), 0)
        End Function

        Public Function [Select]() As Object
            Sheet.Book.App.Selection = Me
            Return True
        End Function

        Public Function AutoFit() As Object
            ' AutoFit changes no width or height here, whereas Excel fits the columns or rows to
            ' their contents.
            Return True
        End Function

        Public ReadOnly Property Font As Font
            Get
                Return New Font(Me)
            End Get
        End Property

        Public ReadOnly Property Borders As Borders
            Get
                Return New Borders(Me)
            End Get
        End Property

        Public Property ColumnWidth As Object
            Get
                ' A format that was never set gives Nothing here, as do the other format
                ' properties of this stub, whereas Excel returns the default, such as the standard
                ' column width, and Null where the cells of the range differ.
                Return Sheet.GetFormat(Me, "ColumnWidth")
            End Get
            Set(value As Object)
                Sheet.SetFormat(Me, "ColumnWidth", value)
            End Set
        End Property

        Public Property RowHeight As Object
            Get
                Return Sheet.GetFormat(Me, "RowHeight")
            End Get
            Set(value As Object)
                Sheet.SetFormat(Me, "RowHeight", value)
            End Set
        End Property

        Public Property Orientation As Object
            Get
                Return Sheet.GetFormat(Me, "Orientation")
            End Get
            Set(value As Object)
                Sheet.SetFormat(Me, "Orientation", value)
            End Set
        End Property

        Public Property WrapText As Object
            Get
                Return Sheet.GetFormat(Me, "WrapText")
            End Get
            Set(value As Object)
                Sheet.SetFormat(Me, "WrapText", value)
            End Set
        End Property

        Public Property HorizontalAlignment As Object
            Get
                Return Sheet.GetFormat(Me, "HorizontalAlignment")
            End Get
            Set(value As Object)
                Sheet.SetFormat(Me, "HorizontalAlignment", value)
            End Set
        End Property

        Public Property VerticalAlignment As Object
            Get
                Return Sheet.GetFormat(Me, "VerticalAlignment")
            End Get
            Set(value As Object)
                Sheet.SetFormat(Me, "VerticalAlignment", value)
            End Set
        End Property

        Public Property AddIndent As Object
            Get
                Return Sheet.GetFormat(Me, "AddIndent")
            End Get
            Set(value As Object)
                Sheet.SetFormat(Me, "AddIndent", value)
            End Set
        End Property

        Public Property IndentLevel As Object
            Get
                Return Sheet.GetFormat(Me, "IndentLevel")
            End Get
            Set(value As Object)
                Sheet.SetFormat(Me, "IndentLevel", value)
            End Set
        End Property

        Public Property ShrinkToFit As Object
            Get
                Return Sheet.GetFormat(Me, "ShrinkToFit")
            End Get
            Set(value As Object)
                Sheet.SetFormat(Me, "ShrinkToFit", value)
            End Set
        End Property

        Public Property ReadingOrder As Object
            Get
                Return Sheet.GetFormat(Me, "ReadingOrder")
            End Get
            Set(value As Object)
                Sheet.SetFormat(Me, "ReadingOrder", value)
            End Set
        End Property

        Public Property MergeCells As Object
            Get
                Return Sheet.GetFormat(Me, "MergeCells")
            End Get
            Set(value As Object)
                Sheet.SetFormat(Me, "MergeCells", value)
            End Set
        End Property
    End Class

    Public Class Font
        Private ReadOnly r As Range

        Friend Sub New(r As Range)
            Me.r = r
        End Sub

        Public Property Bold As Object
            Get
                Return r.Sheet.GetFormat(r, "Font.Bold")
            End Get
            Set(value As Object)
                r.Sheet.SetFormat(r, "Font.Bold", value)
            End Set
        End Property
    End Class

    Public Class Borders
        Private ReadOnly r As Range

        Friend Sub New(r As Range)
            Me.r = r
        End Sub

        Default Public ReadOnly Property Item(Index As XlBordersIndex) As Border
            Get
                Return New Border(r, "Borders(" & CInt(Index) & ").")
            End Get
        End Property
    End Class

    Public Class Border
        Private ReadOnly r As Range
        Private ReadOnly prefix As String

        Friend Sub New(r As Range, prefix As String)
            Me.r = r
            Me.prefix = prefix
        End Sub

        Public Property LineStyle As Object
            Get
                Return r.Sheet.GetFormat(r, prefix & "LineStyle")
            End Get
            Set(value As Object)
                r.Sheet.SetFormat(r, prefix & "LineStyle", value)
            End Set
        End Property

        Public Property ColorIndex As Object
            Get
                Return r.Sheet.GetFormat(r, prefix & "ColorIndex")
            End Get
            Set(value As Object)
                r.Sheet.SetFormat(r, prefix & "ColorIndex", value)
            End Set
        End Property

        Public Property TintAndShade As Object
            Get
                Return r.Sheet.GetFormat(r, prefix & "TintAndShade")
            End Get
            Set(value As Object)
                r.Sheet.SetFormat(r, prefix & "TintAndShade", value)
            End Set
        End Property

        Public Property Weight As Object
            Get
                Return r.Sheet.GetFormat(r, prefix & "Weight")
            End Get
            Set(value As Object)
                r.Sheet.SetFormat(r, prefix & "Weight", value)
            End Set
        End Property
    End Class

End Namespace
