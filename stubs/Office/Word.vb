' Stand-in for Microsoft Word automation (Microsoft.Office.Interop.Word and CreateObject("Word.Application")),
' which is not available here. A document is kept as a list of paragraphs and tables. When the code makes Word
' visible, saves, prints or quits, each document is written as plain text (each table row as one tab-separated
' line) into the folder named by EVBETO_OFFICE_OUT (else the temp folder), and the file's path is printed.
' Only the usual members of Application, Documents, Document, Range, Paragraphs, Tables, Table and Cell; a Range
' is a whole document, one paragraph or one table cell (positions are not kept).
Imports System.IO
Imports System.Text
Imports System.Runtime.InteropServices
Imports OfficeOutput = Microsoft.Office.Interop.Excel.OfficeOutput

Namespace Global.Microsoft.Office.Interop.Word

    <ProgId("Word.Application")>
    Public Class Application
        Private _visible As Boolean
        Public ReadOnly Property Documents As New Documents

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                ' Showing the window also writes every open document out as text, where real Word
                ' only shows its window.
                If value Then Documents.Export()
            End Set
        End Property

        Public Sub Quit(Optional SaveChanges As Object = Nothing)
            ' SaveChanges is ignored and every open document is written out, where real Word
            ' saves, discards or prompts as that argument says.
            Documents.Export()
        End Sub
    End Class

    Public Class Documents
        Implements IEnumerable
        Friend ReadOnly List As New List(Of Document)

        Public Function Add(Optional Template As Object = Nothing) As Document
            ' Template is ignored, so each new document starts empty whatever template is named.
            Dim d As New Document(Me, "Document" & Threading.Interlocked.Increment(OfficeOutput.Documents))
            List.Add(d)
            Return d
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Object) As Document
            Get
                ' Only a number works here; real Word also takes a document's name, which CInt
                ' cannot turn into an index.
                Return List(CInt(Index) - 1)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return List.ToArray().GetEnumerator()
        End Function

        Friend Sub Export()
            For Each d As Document In List.ToArray()
                d.Export()
            Next
        End Sub
    End Class

    Public Class Document
        Private ReadOnly owner As Documents
        ''' <summary>Paragraph and Table objects in document order.</summary>
        Friend ReadOnly Blocks As New List(Of Object)
        ''' <summary>The font settings of each paragraph, cell or of the whole document, as written.</summary>
        Friend ReadOnly Fonts As New Dictionary(Of Object, Font)
        Public Property Name As String
        Public ReadOnly Property Paragraphs As Paragraphs
        Public ReadOnly Property Tables As Tables

        Friend Sub New(owner As Documents, name As String)
            Me.owner = owner
            Me.Name = name
            Paragraphs = New Paragraphs(Me)
            Tables = New Tables(Me)
        End Sub

        Public ReadOnly Property Content As Range
            Get
                Return New Range(Me, Me)
            End Get
        End Property

        ''' <summary>The whole document; Start and End are not kept.</summary>
        Public Function Range(Optional Start As Object = Nothing, Optional [End] As Object = Nothing) As Range
            Return Content
        End Function

        Public Sub SaveAs(FileName As Object)
            ' No Word file is made at the given path: only plain text is written, under the name
            ' with its extension swapped for .txt.
            Name = OfficeOutput.FileNameOf(CStr(FileName))
            Export()
        End Sub

        Public Sub Save()
            Export()
        End Sub

        Public Sub PrintOut()
            ' Writes the text file instead of printing anything.
            Export()
        End Sub

        Public Sub Close(Optional SaveChanges As Object = Nothing)
            ' Unsaved text is dropped unless SaveChanges is true, where real Word prompts when the
            ' argument is left out.
            If SaveChanges IsNot Nothing AndAlso CBool(SaveChanges) Then Export()
            owner.List.Remove(Me)
        End Sub

        Friend Function LastParagraph() As Paragraph
            If Blocks.Count = 0 OrElse Not TypeOf Blocks(Blocks.Count - 1) Is Paragraph Then Blocks.Add(New Paragraph(Me))
            Return CType(Blocks(Blocks.Count - 1), Paragraph)
        End Function

        ''' <summary>Paragraphs as lines, table rows as tab-separated lines.</summary>
        Friend Function ToText() As String
            Dim sb As New StringBuilder
            For Each b As Object In Blocks
                If TypeOf b Is Paragraph Then
                    sb.Append(CType(b, Paragraph).Text.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf)).Append(vbLf)
                Else
                    Dim t As Table = CType(b, Table)
                    For r As Integer = 0 To t.Cells.GetLength(0) - 1
                        For c As Integer = 0 To t.Cells.GetLength(1) - 1
                            If c > 0 Then sb.Append(vbTab)
                            sb.Append(t.Cells(r, c).Text.Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ").Replace(vbTab, " "))
                        Next
                        sb.Append(vbLf)
                    Next
                End If
            Next
            Return sb.ToString()
        End Function

        Friend Sub Export()
            OfficeOutput.Write(Path.GetFileNameWithoutExtension(Name) & ".txt", ToText())
        End Sub
    End Class

    Public Class Paragraph
        Friend ReadOnly Doc As Document
        Friend Text As String = ""

        Friend Sub New(doc As Document)
            Me.Doc = doc
        End Sub

        Public ReadOnly Property Range As Range
            Get
                Return New Range(Doc, Me)
            End Get
        End Property
    End Class

    Public Class Paragraphs
        Private ReadOnly doc As Document

        Friend Sub New(doc As Document)
            Me.doc = doc
        End Sub

        ''' <summary>A new empty paragraph after the given range's paragraph, else at the end.</summary>
        Public Function Add(Optional Range As Object = Nothing) As Paragraph
            ' Real Word puts the new paragraph before the given range, but this one goes after it.
            Dim p As New Paragraph(doc)
            Dim r As Range = TryCast(Range, Range)
            Dim i As Integer = If(r Is Nothing, -1, doc.Blocks.IndexOf(r.Owner))
            doc.Blocks.Insert(If(i < 0, doc.Blocks.Count, i + 1), p)
            Return p
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return doc.Blocks.FindAll(Function(b) TypeOf b Is Paragraph).Count
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Integer) As Paragraph
            Get
                Return CType(doc.Blocks.FindAll(Function(b) TypeOf b Is Paragraph)(Index - 1), Paragraph)
            End Get
        End Property
    End Class

    Public Class Tables
        Private ReadOnly doc As Document

        Friend Sub New(doc As Document)
            Me.doc = doc
        End Sub

        ''' <summary>
        ''' A table in place of the range's paragraph when that is empty, after it otherwise, or at the end of the
        ''' document for a whole-document range.
        ''' </summary>
        Public Function Add(Range As Range, NumRows As Integer, NumColumns As Integer, Optional DefaultTableBehavior As Object = Nothing, Optional AutoFitBehavior As Object = Nothing) As Table
            ' DefaultTableBehavior and AutoFitBehavior are ignored, and a non-empty paragraph is
            ' kept, where real Word puts the table in place of a range that isn't collapsed.
            Dim t As New Table(doc, NumRows, NumColumns)
            Dim i As Integer = doc.Blocks.IndexOf(Range.Owner)
            If i < 0 Then
                doc.Blocks.Add(t)
            ElseIf TypeOf Range.Owner Is Paragraph AndAlso CType(Range.Owner, Paragraph).Text = "" Then
                doc.Blocks(i) = t
            Else
                doc.Blocks.Insert(i + 1, t)
            End If
            Return t
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return doc.Blocks.FindAll(Function(b) TypeOf b Is Table).Count
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Integer) As Table
            Get
                Return CType(doc.Blocks.FindAll(Function(b) TypeOf b Is Table)(Index - 1), Table)
            End Get
        End Property
    End Class

    Public Class Table
        Friend ReadOnly Cells As Cell(,)
        Public ReadOnly Property Borders As New Borders

        Friend Sub New(doc As Document, rows As Integer, cols As Integer)
            Cells = New Cell(rows - 1, cols - 1) {}
            For r As Integer = 0 To rows - 1
                For c As Integer = 0 To cols - 1
                    Cells(r, c) = New Cell(doc)
                Next
            Next
        End Sub

        Public Function Cell(Row As Integer, Column As Integer) As Cell
            Return Cells(Row - 1, Column - 1)
        End Function

        Public ReadOnly Property Rows As Counted
            Get
                Return New Counted(Cells.GetLength(0))
            End Get
        End Property

        Public ReadOnly Property Columns As Counted
            Get
                Return New Counted(Cells.GetLength(1))
            End Get
        End Property
    End Class

    ''' <summary>What Table.Rows and Table.Columns give here: only their Count.</summary>
    Public Class Counted
        Public ReadOnly Property Count As Integer

        Friend Sub New(count As Integer)
            Me.Count = count
        End Sub
    End Class

    Public Class Borders
        Public Property Enable As Object
    End Class

    Public Class Cell
        Friend ReadOnly Doc As Document
        Friend Text As String = ""

        Friend Sub New(doc As Document)
            Me.Doc = doc
        End Sub

        Public ReadOnly Property Range As Range
            Get
                Return New Range(Doc, Me)
            End Get
        End Property
    End Class

    Public Class Range
        Friend ReadOnly Doc As Document
        ''' <summary>The Document, Paragraph or Cell this range stands for.</summary>
        Friend ReadOnly Owner As Object

        Friend Sub New(doc As Document, owner As Object)
            Me.Doc = doc
            Me.Owner = owner
        End Sub

        ''' <summary>Setting a whole document's text replaces it with one paragraph per line.</summary>
        Public Property Text As String
            Get
                If TypeOf Owner Is Paragraph Then Return CType(Owner, Paragraph).Text
                If TypeOf Owner Is Cell Then Return CType(Owner, Cell).Text
                ' Paragraphs end in line feeds here, not the carriage return real Word gives, and
                ' a table comes back as tab-separated lines.
                Return Doc.ToText()
            End Get
            Set(value As String)
                value = If(value, "")
                If TypeOf Owner Is Paragraph Then
                    CType(Owner, Paragraph).Text = value.TrimEnd(ControlChars.Cr, ControlChars.Lf)
                ElseIf TypeOf Owner Is Cell Then
                    CType(Owner, Cell).Text = value
                Else
                    Doc.Blocks.Clear()
                    InsertAfter(value)
                End If
            End Set
        End Property

        ''' <summary>Adds text at the end; in a whole document each line break starts a new paragraph.</summary>
        Public Sub InsertAfter(Text As String)
            If TypeOf Owner Is Paragraph Then
                CType(Owner, Paragraph).Text &= Text
            ElseIf TypeOf Owner Is Cell Then
                CType(Owner, Cell).Text &= Text
            Else
                Dim lines As String() = If(Text, "").Replace(vbCrLf, vbCr).Replace(vbLf, vbCr).Split(ControlChars.Cr)
                Doc.LastParagraph().Text &= lines(0)
                For i As Integer = 1 To lines.Length - 1
                    Doc.Blocks.Add(New Paragraph(Doc) With {.Text = lines(i)})
                Next
            End If
        End Sub

        Public Sub InsertParagraphAfter()
            If TypeOf Owner Is Cell Then
                CType(Owner, Cell).Text &= vbCr
            Else
                Doc.Paragraphs.Add(If(TypeOf Owner Is Paragraph, Me, Nothing))
            End If
        End Sub

        Public ReadOnly Property Paragraphs As Paragraphs
            Get
                Return Doc.Paragraphs
            End Get
        End Property

        Public ReadOnly Property Font As Font
            Get
                If Not Doc.Fonts.ContainsKey(Owner) Then Doc.Fonts(Owner) = New Font
                Return Doc.Fonts(Owner)
            End Get
        End Property
    End Class

    ''' <summary>Kept but not written out.</summary>
    Public Class Font
        Public Property Bold As Object
        Public Property Size As Object
    End Class

End Namespace
