' Stand-in for Excel's object model (Excel can't be had here): the members the print screens call.
' Its own file format: a workbook is text, one line a row, cells separated by tabs; the first
' sheet is the only one. PrintOut writes the sheet's rows, tab-separated, to standard output in
' place of paper. Borders are kept in memory only.
Imports System.IO

Namespace Global.Excel

    Public Enum XlLineStyle
        xlContinuous = 1
    End Enum

    Public Class Application
        Public Property Visible As Boolean
        Public Property DisplayAlerts As Boolean
        Public ReadOnly Workbooks As New Workbooks

        Public ReadOnly Property ActiveWorkbook As Workbook
            Get
                Return Workbooks.Active
            End Get
        End Property

        Public Sub Quit()
            Workbooks.Books.Clear()
        End Sub
    End Class

    Public Class ApplicationClass
        Inherits Application
    End Class

    Public Class Workbooks
        Friend ReadOnly Books As New List(Of Workbook)

        ''' <summary>Reads the file; a missing or unreadable file throws.</summary>
        Public Sub Open(ByVal Filename As String)
            Books.Add(New Workbook(Me, File.ReadAllLines(Filename)))
        End Sub

        Friend ReadOnly Property Active As Workbook
            Get
                Return Books(Books.Count - 1)
            End Get
        End Property

        ''' <summary>Over a copy, since a loop may close the books it walks.</summary>
        Public Function GetEnumerator() As List(Of Workbook).Enumerator
            Return New List(Of Workbook)(Books).GetEnumerator()
        End Function
    End Class

    Public Class Workbook
        Private ReadOnly _owner As Workbooks
        Private _path As String
        Private ReadOnly _sheet As New Worksheet

        Friend Sub New(ByVal owner As Workbooks, ByVal lines As String())
            _owner = owner
            For Each line As String In lines
                _sheet.Rows.Add(New List(Of String)(line.Split(ControlChars.Tab)))
            Next
        End Sub

        Public ReadOnly Property Worksheets As Sheets
            Get
                Return New Sheets(_sheet)
            End Get
        End Property

        Public Sub SaveAs(ByVal Filename As String)
            _path = Filename
            Save()
        End Sub

        Public Sub Save()
            File.WriteAllLines(_path, _sheet.Lines())
        End Sub

        Public Sub Close()
            _owner.Books.Remove(Me)
        End Sub
    End Class

    Public Class Sheets
        Private ReadOnly _sheet As Worksheet

        Friend Sub New(ByVal sheet As Worksheet)
            _sheet = sheet
        End Sub

        Default Public ReadOnly Property Item(ByVal Index As Integer) As Worksheet
            Get
                If Index <> 1 Then Throw New ArgumentOutOfRangeException("Index")
                Return _sheet
            End Get
        End Property
    End Class

    Public Class Worksheet
        Friend ReadOnly Rows As New List(Of List(Of String))

        ''' <summary>Read: the cell as a Range; assigned: the cell's value.</summary>
        Public Property Cells(ByVal RowIndex As Integer, ByVal ColumnIndex As String) As Object
            Get
                Return New Range
            End Get
            Set(ByVal value As Object)
                While Rows.Count < RowIndex
                    Rows.Add(New List(Of String))
                End While
                Dim row As List(Of String) = Rows(RowIndex - 1)
                ' Column letters: A is 1, Z is 26, AA is 27.
                Dim column As Integer = 0
                For Each c As Char In ColumnIndex.ToUpperInvariant
                    column = column * 26 + (AscW(c) - AscW("A"c) + 1)
                Next
                While row.Count < column
                    row.Add(String.Empty)
                End While
                row(column - 1) = Convert.ToString(value)
            End Set
        End Property

        Public ReadOnly Property Range(ByVal Cell1 As Object, ByVal Cell2 As Object) As Range
            Get
                Return New Range
            End Get
        End Property

        Public Sub PrintOut()
            For Each line As String In Lines()
                Console.WriteLine(line)
            Next
        End Sub

        Friend Function Lines() As List(Of String)
            Dim result As New List(Of String)
            For Each row As List(Of String) In Rows
                result.Add(String.Join(ControlChars.Tab, row))
            Next
            Return result
        End Function
    End Class

    Public Class Range
        Public ReadOnly Borders As New Borders
    End Class

    Public Class Borders
        Public Property LineStyle As XlLineStyle
    End Class

End Namespace
