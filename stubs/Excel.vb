' Stand-in for Microsoft Excel (Microsoft.Office.Interop.Excel). Excel is a host program, so this
' is a plain in-memory sheet: Workbooks.Open reads a template saved as tab-separated text (one line
' a row), and PrintPreview writes the filled sheet back to the opened file in the same form, with
' a form-feed line at each page break, so what would be printed can be read.
Namespace Global.Microsoft.Office.Interop.Excel

    Public Class Application
        ''' <summary>
        ''' Setting this has no effect here; in Excel it shows or hides the application window.
        ''' </summary>
        Public Property Visible As Boolean
        Public ReadOnly Property Workbooks As New Workbooks
    End Class

    Public Class Workbooks
        Public Function Open(ByVal Filename As String) As Workbook
            Return New Workbook(Filename.Replace("\"c, "/"c))
        End Function
    End Class

    Public Class Workbook
        Public ReadOnly Property Worksheets As Sheets

        Public Sub New(ByVal path As String)
            Worksheets = New Sheets(New Worksheet(path))
        End Sub
    End Class

    Public Class Sheets
        Private ReadOnly mSheet As Worksheet

        Public Sub New(ByVal sheet As Worksheet)
            mSheet = sheet
        End Sub

        ''' <summary>
        ''' The index is ignored, and the one sheet comes back for any value. Excel looks a sheet up
        ''' by position or name and throws for one that doesn't exist.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal Index As Object) As Worksheet
            Get
                Return mSheet
            End Get
        End Property
    End Class

    Public Class Worksheet
        Private ReadOnly mPath As String
        Friend ReadOnly Cells As New SortedDictionary(Of Integer, SortedDictionary(Of Integer, Object))
        Public ReadOnly Property HPageBreaks As New HPageBreaks

        Public Sub New(ByVal path As String)
            mPath = path
            Dim row As Integer = 0
            For Each line As String In IO.File.ReadAllLines(path)
                row += 1
                Dim values() As String = line.Split(ControlChars.Tab)
                For col As Integer = 1 To values.Length
                    If values(col - 1) <> "" Then SetCell(row, col, values(col - 1))
                Next
            Next
        End Sub

        Friend Sub SetCell(ByVal row As Integer, ByVal col As Integer, ByVal value As Object)
            If Not Cells.ContainsKey(row) Then Cells(row) = New SortedDictionary(Of Integer, Object)
            Cells(row)(col) = value
        End Sub

        ''' <summary>Whole rows: a row number, or "first:last".</summary>
        Public Function Rows(ByVal RowIndex As Object) As Range
            Dim parts() As String = CStr(RowIndex).Split(":"c)
            Return New Range(Me, CInt(parts(0)), 1, CInt(parts(parts.Length - 1)), Integer.MaxValue)
        End Function

        ''' <summary>A cell or block in A1 form: "A1" or "A5:I48".</summary>
        Public Function Range(ByVal Cell1 As Object) As Range
            Dim parts() As String = CStr(Cell1).Split(":"c)
            Dim r1, c1, r2, c2 As Integer
            ParseA1(parts(0), r1, c1)
            ParseA1(parts(parts.Length - 1), r2, c2)
            Return New Range(Me, r1, c1, r2, c2)
        End Function

        Private Shared Sub ParseA1(ByVal a1 As String, ByRef row As Integer, ByRef col As Integer)
            col = 0
            Dim i As Integer = 0
            While Char.IsLetter(a1(i))
                col = col * 26 + (Asc(Char.ToUpper(a1(i))) - 64)
                i += 1
            End While
            row = CInt(a1.Substring(i))
        End Sub

        Public Sub PrintPreview()
            Dim lines As New List(Of String)
            Dim lastRow As Integer = 0
            For Each row As Integer In Cells.Keys
                lastRow = row
            Next
            For row As Integer = 1 To lastRow
                If HPageBreaks.BreakRows.Contains(row) Then lines.Add(ControlChars.FormFeed)
                Dim values As New List(Of String)
                If Cells.ContainsKey(row) Then
                    For Each pair As KeyValuePair(Of Integer, Object) In Cells(row)
                        While values.Count < pair.Key - 1
                            values.Add("")
                        End While
                        values.Add(If(pair.Value Is Nothing, "", CStr(pair.Value).Replace(vbCrLf, " ").Replace(vbLf, " ")))
                    Next
                End If
                lines.Add(String.Join(ControlChars.Tab, values).TrimEnd(ControlChars.Tab))
            Next
            IO.File.WriteAllLines(mPath, lines)
        End Sub
    End Class

    Public Class Range
        Private ReadOnly mSheet As Worksheet
        Private ReadOnly mRow1, mCol1, mRow2, mCol2 As Integer

        Friend Sub New(ByVal sheet As Worksheet, ByVal row1 As Integer, ByVal col1 As Integer, ByVal row2 As Integer, ByVal col2 As Integer)
            mSheet = sheet : mRow1 = row1 : mCol1 = col1 : mRow2 = row2 : mCol2 = col2
        End Sub

        Friend ReadOnly Property Row As Integer
            Get
                Return mRow1
            End Get
        End Property

        ''' <summary>
        ''' This does nothing here; in Excel it selects the range on the active sheet.
        ''' </summary>
        Public Sub [Select]()
        End Sub

        ''' <summary>Copies this block's cells so that its top-left lands on the destination's top-left.</summary>
        Public Sub Copy(ByVal Destination As Range)
            ' Only cell values are copied here; Excel's Copy also carries the cells' formats.
            For row As Integer = mRow1 To mRow2
                If mSheet.Cells.ContainsKey(row) Then
                    For Each pair As KeyValuePair(Of Integer, Object) In New List(Of KeyValuePair(Of Integer, Object))(mSheet.Cells(row))
                        If pair.Key >= mCol1 AndAlso pair.Key <= mCol2 Then
                            Destination.mSheet.SetCell(Destination.mRow1 + row - mRow1, Destination.mCol1 + pair.Key - mCol1, pair.Value)
                        End If
                    Next
                End If
            Next
        End Sub

        ''' <summary>A two-dimensional array fills the block cell by cell; a single value fills every cell.</summary>
        Public WriteOnly Property Value As Object
            Set(ByVal newValue As Object)
                Dim block As Array = TryCast(newValue, Array)
                For row As Integer = mRow1 To mRow2
                    For col As Integer = mCol1 To mCol2
                        If block Is Nothing Then
                            mSheet.SetCell(row, col, newValue)
                        ElseIf row - mRow1 <= block.GetUpperBound(0) AndAlso col - mCol1 <= block.GetUpperBound(1) Then
                            mSheet.SetCell(row, col, block.GetValue(row - mRow1, col - mCol1))
                        Else
                            ' A cell beyond the array's bounds is emptied here, whereas Excel
                            ' fills such cells with #N/A.
                            mSheet.SetCell(row, col, Nothing)
                        End If
                    Next
                Next
            End Set
        End Property
    End Class

    Public Class HPageBreaks
        Friend ReadOnly BreakRows As New List(Of Integer)

        Public Function Add(ByVal Before As Range) As HPageBreak
            BreakRows.Add(Before.Row)
            Return New HPageBreak
        End Function
    End Class

    Public Class HPageBreak
    End Class

End Namespace
